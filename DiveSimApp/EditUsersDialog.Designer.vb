Partial Public Class EditUsersDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEntry1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEntry2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEntry3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEntry4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEntry7 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry5 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry8 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry6 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry11 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry9 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry12 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry10 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry13 As System.Windows.Forms.TextBox
	Friend WithEvents txtEntry14 As System.Windows.Forms.TextBox
	Friend WithEvents txtGroup As System.Windows.Forms.TextBox
	Friend WithEvents btnClear1 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear2 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear3 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear4 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear5 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear6 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear7 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear8 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear9 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear10 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear11 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear12 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear13 As System.Windows.Forms.PictureBox
	Friend WithEvents btnClear14 As System.Windows.Forms.PictureBox
	Friend WithEvents btnSave As System.Windows.Forms.PictureBox
	Friend WithEvents btnCancel As System.Windows.Forms.PictureBox
	Friend WithEvents btnAdd As System.Windows.Forms.PictureBox
	Friend WithEvents lblEntry1 As System.Windows.Forms.Label
	Friend WithEvents lblEntry2 As System.Windows.Forms.Label
	Friend WithEvents lblEntry3 As System.Windows.Forms.Label
	Friend WithEvents lblEntry4 As System.Windows.Forms.Label
	Friend WithEvents lblEntry5 As System.Windows.Forms.Label
	Friend WithEvents lblEntry6 As System.Windows.Forms.Label
	Friend WithEvents lblEntry7 As System.Windows.Forms.Label
	Friend WithEvents lblEntry8 As System.Windows.Forms.Label
	Friend WithEvents lblEntry9 As System.Windows.Forms.Label
	Friend WithEvents lblEntry10 As System.Windows.Forms.Label
	Friend WithEvents lblEntry11 As System.Windows.Forms.Label
	Friend WithEvents lblEntry12 As System.Windows.Forms.Label
	Friend WithEvents lblEntry13 As System.Windows.Forms.Label
	Friend WithEvents lblEntry14 As System.Windows.Forms.Label
	Friend WithEvents errorProvider As System.Windows.Forms.ErrorProvider
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EditUsersDialog))
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblEntry1 = New System.Windows.Forms.Label
		Me.lblEntry2 = New System.Windows.Forms.Label
		Me.lblEntry3 = New System.Windows.Forms.Label
		Me.lblEntry4 = New System.Windows.Forms.Label
		Me.lblEntry5 = New System.Windows.Forms.Label
		Me.lblEntry6 = New System.Windows.Forms.Label
		Me.lblEntry7 = New System.Windows.Forms.Label
		Me.lblEntry8 = New System.Windows.Forms.Label
		Me.lblEntry9 = New System.Windows.Forms.Label
		Me.lblEntry10 = New System.Windows.Forms.Label
		Me.lblEntry11 = New System.Windows.Forms.Label
		Me.lblEntry12 = New System.Windows.Forms.Label
		Me.lblEntry13 = New System.Windows.Forms.Label
		Me.lblEntry14 = New System.Windows.Forms.Label
		Me.txtEntry1 = New System.Windows.Forms.TextBox
		Me.txtEntry2 = New System.Windows.Forms.TextBox
		Me.txtEntry3 = New System.Windows.Forms.TextBox
		Me.txtEntry4 = New System.Windows.Forms.TextBox
		Me.txtEntry7 = New System.Windows.Forms.TextBox
		Me.txtEntry5 = New System.Windows.Forms.TextBox
		Me.txtEntry8 = New System.Windows.Forms.TextBox
		Me.txtEntry6 = New System.Windows.Forms.TextBox
		Me.txtEntry11 = New System.Windows.Forms.TextBox
		Me.txtEntry9 = New System.Windows.Forms.TextBox
		Me.txtEntry12 = New System.Windows.Forms.TextBox
		Me.txtEntry10 = New System.Windows.Forms.TextBox
		Me.txtEntry13 = New System.Windows.Forms.TextBox
		Me.txtEntry14 = New System.Windows.Forms.TextBox
		Me.txtGroup = New System.Windows.Forms.TextBox
		Me.btnClear1 = New System.Windows.Forms.PictureBox
		Me.btnClear2 = New System.Windows.Forms.PictureBox
		Me.btnClear3 = New System.Windows.Forms.PictureBox
		Me.btnClear4 = New System.Windows.Forms.PictureBox
		Me.btnClear5 = New System.Windows.Forms.PictureBox
		Me.btnClear6 = New System.Windows.Forms.PictureBox
		Me.btnClear7 = New System.Windows.Forms.PictureBox
		Me.btnClear8 = New System.Windows.Forms.PictureBox
		Me.btnClear9 = New System.Windows.Forms.PictureBox
		Me.btnClear10 = New System.Windows.Forms.PictureBox
		Me.btnClear11 = New System.Windows.Forms.PictureBox
		Me.btnClear12 = New System.Windows.Forms.PictureBox
		Me.btnClear13 = New System.Windows.Forms.PictureBox
		Me.btnClear14 = New System.Windows.Forms.PictureBox
		Me.btnSave = New System.Windows.Forms.PictureBox
		Me.btnCancel = New System.Windows.Forms.PictureBox
		Me.btnAdd = New System.Windows.Forms.PictureBox
		Me.errorProvider = New System.Windows.Forms.ErrorProvider
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(200, 23)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Edit Users"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(8, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(120, 23)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Group name:"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(8, 88)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(64, 23)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Users:"
		'
		'lblEntry1
		'
		Me.lblEntry1.AutoSize = True
		Me.lblEntry1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry1.Location = New System.Drawing.Point(8, 120)
		Me.lblEntry1.Name = "lblEntry1"
		Me.lblEntry1.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry1.TabIndex = 2
		Me.lblEntry1.Text = "User #01"
		'
		'lblEntry2
		'
		Me.lblEntry2.AutoSize = True
		Me.lblEntry2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry2.Location = New System.Drawing.Point(8, 152)
		Me.lblEntry2.Name = "lblEntry2"
		Me.lblEntry2.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry2.TabIndex = 2
		Me.lblEntry2.Text = "User #02"
		'
		'lblEntry3
		'
		Me.lblEntry3.AutoSize = True
		Me.lblEntry3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry3.Location = New System.Drawing.Point(8, 184)
		Me.lblEntry3.Name = "lblEntry3"
		Me.lblEntry3.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry3.TabIndex = 2
		Me.lblEntry3.Text = "User #03"
		'
		'lblEntry4
		'
		Me.lblEntry4.AutoSize = True
		Me.lblEntry4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry4.Location = New System.Drawing.Point(8, 216)
		Me.lblEntry4.Name = "lblEntry4"
		Me.lblEntry4.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry4.TabIndex = 2
		Me.lblEntry4.Text = "User #04"
		'
		'lblEntry5
		'
		Me.lblEntry5.AutoSize = True
		Me.lblEntry5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry5.Location = New System.Drawing.Point(8, 248)
		Me.lblEntry5.Name = "lblEntry5"
		Me.lblEntry5.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry5.TabIndex = 2
		Me.lblEntry5.Text = "User #05"
		'
		'lblEntry6
		'
		Me.lblEntry6.AutoSize = True
		Me.lblEntry6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry6.Location = New System.Drawing.Point(8, 280)
		Me.lblEntry6.Name = "lblEntry6"
		Me.lblEntry6.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry6.TabIndex = 2
		Me.lblEntry6.Text = "User #06"
		'
		'lblEntry7
		'
		Me.lblEntry7.AutoSize = True
		Me.lblEntry7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry7.Location = New System.Drawing.Point(8, 312)
		Me.lblEntry7.Name = "lblEntry7"
		Me.lblEntry7.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry7.TabIndex = 2
		Me.lblEntry7.Text = "User #07"
		'
		'lblEntry8
		'
		Me.lblEntry8.AutoSize = True
		Me.lblEntry8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry8.Location = New System.Drawing.Point(8, 344)
		Me.lblEntry8.Name = "lblEntry8"
		Me.lblEntry8.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry8.TabIndex = 2
		Me.lblEntry8.Text = "User #08"
		'
		'lblEntry9
		'
		Me.lblEntry9.AutoSize = True
		Me.lblEntry9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry9.Location = New System.Drawing.Point(8, 376)
		Me.lblEntry9.Name = "lblEntry9"
		Me.lblEntry9.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry9.TabIndex = 2
		Me.lblEntry9.Text = "User #09"
		'
		'lblEntry10
		'
		Me.lblEntry10.AutoSize = True
		Me.lblEntry10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry10.Location = New System.Drawing.Point(8, 408)
		Me.lblEntry10.Name = "lblEntry10"
		Me.lblEntry10.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry10.TabIndex = 2
		Me.lblEntry10.Text = "User #10"
		'
		'lblEntry11
		'
		Me.lblEntry11.AutoSize = True
		Me.lblEntry11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry11.Location = New System.Drawing.Point(8, 440)
		Me.lblEntry11.Name = "lblEntry11"
		Me.lblEntry11.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry11.TabIndex = 2
		Me.lblEntry11.Text = "User #11"
		'
		'lblEntry12
		'
		Me.lblEntry12.AutoSize = True
		Me.lblEntry12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry12.Location = New System.Drawing.Point(8, 472)
		Me.lblEntry12.Name = "lblEntry12"
		Me.lblEntry12.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry12.TabIndex = 2
		Me.lblEntry12.Text = "User #12"
		'
		'lblEntry13
		'
		Me.lblEntry13.AutoSize = True
		Me.lblEntry13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry13.Location = New System.Drawing.Point(8, 504)
		Me.lblEntry13.Name = "lblEntry13"
		Me.lblEntry13.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry13.TabIndex = 2
		Me.lblEntry13.Text = "User #13"
		'
		'lblEntry14
		'
		Me.lblEntry14.AutoSize = True
		Me.lblEntry14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEntry14.Location = New System.Drawing.Point(8, 536)
		Me.lblEntry14.Name = "lblEntry14"
		Me.lblEntry14.Size = New System.Drawing.Size(58, 17)
		Me.lblEntry14.TabIndex = 2
		Me.lblEntry14.Text = "User #14"
		'
		'txtEntry1
		'
		Me.txtEntry1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry1.Location = New System.Drawing.Point(88, 120)
		Me.txtEntry1.MaxLength = 10
		Me.txtEntry1.Name = "txtEntry1"
		Me.txtEntry1.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry1.TabIndex = 1
		Me.txtEntry1.Text = "TextBox1"
		'
		'txtEntry2
		'
		Me.txtEntry2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry2.Location = New System.Drawing.Point(88, 152)
		Me.txtEntry2.MaxLength = 10
		Me.txtEntry2.Name = "txtEntry2"
		Me.txtEntry2.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry2.TabIndex = 2
		Me.txtEntry2.Text = "TextBox1"
		'
		'txtEntry3
		'
		Me.txtEntry3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry3.Location = New System.Drawing.Point(88, 184)
		Me.txtEntry3.MaxLength = 10
		Me.txtEntry3.Name = "txtEntry3"
		Me.txtEntry3.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry3.TabIndex = 3
		Me.txtEntry3.Text = "TextBox1"
		'
		'txtEntry4
		'
		Me.txtEntry4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry4.Location = New System.Drawing.Point(88, 216)
		Me.txtEntry4.MaxLength = 10
		Me.txtEntry4.Name = "txtEntry4"
		Me.txtEntry4.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry4.TabIndex = 4
		Me.txtEntry4.Text = "TextBox1"
		'
		'txtEntry7
		'
		Me.txtEntry7.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry7.Location = New System.Drawing.Point(88, 312)
		Me.txtEntry7.MaxLength = 10
		Me.txtEntry7.Name = "txtEntry7"
		Me.txtEntry7.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry7.TabIndex = 7
		Me.txtEntry7.Text = "TextBox1"
		'
		'txtEntry5
		'
		Me.txtEntry5.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry5.Location = New System.Drawing.Point(88, 248)
		Me.txtEntry5.MaxLength = 10
		Me.txtEntry5.Name = "txtEntry5"
		Me.txtEntry5.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry5.TabIndex = 5
		Me.txtEntry5.Text = "TextBox1"
		'
		'txtEntry8
		'
		Me.txtEntry8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry8.Location = New System.Drawing.Point(88, 344)
		Me.txtEntry8.MaxLength = 10
		Me.txtEntry8.Name = "txtEntry8"
		Me.txtEntry8.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry8.TabIndex = 8
		Me.txtEntry8.Text = "TextBox1"
		'
		'txtEntry6
		'
		Me.txtEntry6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry6.Location = New System.Drawing.Point(88, 280)
		Me.txtEntry6.MaxLength = 10
		Me.txtEntry6.Name = "txtEntry6"
		Me.txtEntry6.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry6.TabIndex = 6
		Me.txtEntry6.Text = "TextBox1"
		'
		'txtEntry11
		'
		Me.txtEntry11.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry11.Location = New System.Drawing.Point(88, 440)
		Me.txtEntry11.MaxLength = 10
		Me.txtEntry11.Name = "txtEntry11"
		Me.txtEntry11.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry11.TabIndex = 11
		Me.txtEntry11.Text = "TextBox1"
		'
		'txtEntry9
		'
		Me.txtEntry9.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry9.Location = New System.Drawing.Point(88, 376)
		Me.txtEntry9.MaxLength = 10
		Me.txtEntry9.Name = "txtEntry9"
		Me.txtEntry9.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry9.TabIndex = 9
		Me.txtEntry9.Text = "TextBox1"
		'
		'txtEntry12
		'
		Me.txtEntry12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry12.Location = New System.Drawing.Point(88, 472)
		Me.txtEntry12.MaxLength = 10
		Me.txtEntry12.Name = "txtEntry12"
		Me.txtEntry12.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry12.TabIndex = 12
		Me.txtEntry12.Text = "TextBox1"
		'
		'txtEntry10
		'
		Me.txtEntry10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry10.Location = New System.Drawing.Point(88, 408)
		Me.txtEntry10.MaxLength = 10
		Me.txtEntry10.Name = "txtEntry10"
		Me.txtEntry10.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry10.TabIndex = 10
		Me.txtEntry10.Text = "TextBox1"
		'
		'txtEntry13
		'
		Me.txtEntry13.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry13.Location = New System.Drawing.Point(88, 504)
		Me.txtEntry13.MaxLength = 10
		Me.txtEntry13.Name = "txtEntry13"
		Me.txtEntry13.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry13.TabIndex = 13
		Me.txtEntry13.Text = "TextBox1"
		'
		'txtEntry14
		'
		Me.txtEntry14.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtEntry14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntry14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntry14.Location = New System.Drawing.Point(88, 536)
		Me.txtEntry14.MaxLength = 10
		Me.txtEntry14.Name = "txtEntry14"
		Me.txtEntry14.Size = New System.Drawing.Size(216, 21)
		Me.txtEntry14.TabIndex = 14
		Me.txtEntry14.Text = "TextBox1"
		'
		'txtGroup
		'
		Me.txtGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.txtGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGroup.Location = New System.Drawing.Point(128, 56)
		Me.txtGroup.Name = "txtGroup"
		Me.txtGroup.Size = New System.Drawing.Size(216, 21)
		Me.txtGroup.TabIndex = 3
		Me.txtGroup.TabStop = False
		Me.txtGroup.Text = "TextBox1"
		'
		'btnClear1
		'
		Me.btnClear1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear1.Image = CType(resources.GetObject("btnClear1.Image"), System.Drawing.Image)
		Me.btnClear1.Location = New System.Drawing.Point(336, 120)
		Me.btnClear1.Name = "btnClear1"
		Me.btnClear1.Size = New System.Drawing.Size(79, 24)
		Me.btnClear1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear1.TabIndex = 4
		Me.btnClear1.TabStop = False
		'
		'btnClear2
		'
		Me.btnClear2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear2.Image = CType(resources.GetObject("btnClear2.Image"), System.Drawing.Image)
		Me.btnClear2.Location = New System.Drawing.Point(336, 152)
		Me.btnClear2.Name = "btnClear2"
		Me.btnClear2.Size = New System.Drawing.Size(79, 24)
		Me.btnClear2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear2.TabIndex = 4
		Me.btnClear2.TabStop = False
		'
		'btnClear3
		'
		Me.btnClear3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear3.Image = CType(resources.GetObject("btnClear3.Image"), System.Drawing.Image)
		Me.btnClear3.Location = New System.Drawing.Point(336, 184)
		Me.btnClear3.Name = "btnClear3"
		Me.btnClear3.Size = New System.Drawing.Size(79, 24)
		Me.btnClear3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear3.TabIndex = 4
		Me.btnClear3.TabStop = False
		'
		'btnClear4
		'
		Me.btnClear4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear4.Image = CType(resources.GetObject("btnClear4.Image"), System.Drawing.Image)
		Me.btnClear4.Location = New System.Drawing.Point(336, 216)
		Me.btnClear4.Name = "btnClear4"
		Me.btnClear4.Size = New System.Drawing.Size(79, 24)
		Me.btnClear4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear4.TabIndex = 4
		Me.btnClear4.TabStop = False
		'
		'btnClear5
		'
		Me.btnClear5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear5.Image = CType(resources.GetObject("btnClear5.Image"), System.Drawing.Image)
		Me.btnClear5.Location = New System.Drawing.Point(336, 248)
		Me.btnClear5.Name = "btnClear5"
		Me.btnClear5.Size = New System.Drawing.Size(79, 24)
		Me.btnClear5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear5.TabIndex = 4
		Me.btnClear5.TabStop = False
		'
		'btnClear6
		'
		Me.btnClear6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear6.Image = CType(resources.GetObject("btnClear6.Image"), System.Drawing.Image)
		Me.btnClear6.Location = New System.Drawing.Point(336, 280)
		Me.btnClear6.Name = "btnClear6"
		Me.btnClear6.Size = New System.Drawing.Size(79, 24)
		Me.btnClear6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear6.TabIndex = 4
		Me.btnClear6.TabStop = False
		'
		'btnClear7
		'
		Me.btnClear7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear7.Image = CType(resources.GetObject("btnClear7.Image"), System.Drawing.Image)
		Me.btnClear7.Location = New System.Drawing.Point(336, 312)
		Me.btnClear7.Name = "btnClear7"
		Me.btnClear7.Size = New System.Drawing.Size(79, 24)
		Me.btnClear7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear7.TabIndex = 4
		Me.btnClear7.TabStop = False
		'
		'btnClear8
		'
		Me.btnClear8.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear8.Image = CType(resources.GetObject("btnClear8.Image"), System.Drawing.Image)
		Me.btnClear8.Location = New System.Drawing.Point(336, 344)
		Me.btnClear8.Name = "btnClear8"
		Me.btnClear8.Size = New System.Drawing.Size(79, 24)
		Me.btnClear8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear8.TabIndex = 4
		Me.btnClear8.TabStop = False
		'
		'btnClear9
		'
		Me.btnClear9.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear9.Image = CType(resources.GetObject("btnClear9.Image"), System.Drawing.Image)
		Me.btnClear9.Location = New System.Drawing.Point(336, 376)
		Me.btnClear9.Name = "btnClear9"
		Me.btnClear9.Size = New System.Drawing.Size(79, 24)
		Me.btnClear9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear9.TabIndex = 4
		Me.btnClear9.TabStop = False
		'
		'btnClear10
		'
		Me.btnClear10.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear10.Image = CType(resources.GetObject("btnClear10.Image"), System.Drawing.Image)
		Me.btnClear10.Location = New System.Drawing.Point(336, 408)
		Me.btnClear10.Name = "btnClear10"
		Me.btnClear10.Size = New System.Drawing.Size(79, 24)
		Me.btnClear10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear10.TabIndex = 4
		Me.btnClear10.TabStop = False
		'
		'btnClear11
		'
		Me.btnClear11.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear11.Image = CType(resources.GetObject("btnClear11.Image"), System.Drawing.Image)
		Me.btnClear11.Location = New System.Drawing.Point(336, 440)
		Me.btnClear11.Name = "btnClear11"
		Me.btnClear11.Size = New System.Drawing.Size(79, 24)
		Me.btnClear11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear11.TabIndex = 4
		Me.btnClear11.TabStop = False
		'
		'btnClear12
		'
		Me.btnClear12.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear12.Image = CType(resources.GetObject("btnClear12.Image"), System.Drawing.Image)
		Me.btnClear12.Location = New System.Drawing.Point(336, 472)
		Me.btnClear12.Name = "btnClear12"
		Me.btnClear12.Size = New System.Drawing.Size(79, 24)
		Me.btnClear12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear12.TabIndex = 4
		Me.btnClear12.TabStop = False
		'
		'btnClear13
		'
		Me.btnClear13.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear13.Image = CType(resources.GetObject("btnClear13.Image"), System.Drawing.Image)
		Me.btnClear13.Location = New System.Drawing.Point(336, 504)
		Me.btnClear13.Name = "btnClear13"
		Me.btnClear13.Size = New System.Drawing.Size(79, 24)
		Me.btnClear13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear13.TabIndex = 4
		Me.btnClear13.TabStop = False
		'
		'btnClear14
		'
		Me.btnClear14.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnClear14.Image = CType(resources.GetObject("btnClear14.Image"), System.Drawing.Image)
		Me.btnClear14.Location = New System.Drawing.Point(336, 536)
		Me.btnClear14.Name = "btnClear14"
		Me.btnClear14.Size = New System.Drawing.Size(79, 24)
		Me.btnClear14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnClear14.TabIndex = 4
		Me.btnClear14.TabStop = False
		'
		'btnSave
		'
		Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
		Me.btnSave.Location = New System.Drawing.Point(272, 592)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(58, 32)
		Me.btnSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnSave.TabIndex = 5
		Me.btnSave.TabStop = False
		'
		'btnCancel
		'
		Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
		Me.btnCancel.Location = New System.Drawing.Point(344, 592)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(72, 32)
		Me.btnCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnCancel.TabIndex = 5
		Me.btnCancel.TabStop = False
		'
		'btnAdd
		'
		Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
		Me.btnAdd.Location = New System.Drawing.Point(88, 568)
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(56, 24)
		Me.btnAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.btnAdd.TabIndex = 6
		Me.btnAdd.TabStop = False
		Me.btnAdd.Visible = False
		'
		'errorProvider
		'
		Me.errorProvider.ContainerControl = Me
		'
		'EditUsersDialog
		'
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(424, 632)
		Me.Controls.Add(Me.btnAdd)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.btnClear1)
		Me.Controls.Add(Me.txtEntry1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.lblEntry1)
		Me.Controls.Add(Me.lblEntry2)
		Me.Controls.Add(Me.lblEntry3)
		Me.Controls.Add(Me.lblEntry4)
		Me.Controls.Add(Me.lblEntry5)
		Me.Controls.Add(Me.lblEntry6)
		Me.Controls.Add(Me.lblEntry7)
		Me.Controls.Add(Me.lblEntry8)
		Me.Controls.Add(Me.lblEntry9)
		Me.Controls.Add(Me.lblEntry10)
		Me.Controls.Add(Me.lblEntry11)
		Me.Controls.Add(Me.lblEntry12)
		Me.Controls.Add(Me.lblEntry13)
		Me.Controls.Add(Me.lblEntry14)
		Me.Controls.Add(Me.txtEntry2)
		Me.Controls.Add(Me.txtEntry3)
		Me.Controls.Add(Me.txtEntry4)
		Me.Controls.Add(Me.txtEntry7)
		Me.Controls.Add(Me.txtEntry5)
		Me.Controls.Add(Me.txtEntry8)
		Me.Controls.Add(Me.txtEntry6)
		Me.Controls.Add(Me.txtEntry11)
		Me.Controls.Add(Me.txtEntry9)
		Me.Controls.Add(Me.txtEntry12)
		Me.Controls.Add(Me.txtEntry10)
		Me.Controls.Add(Me.txtEntry13)
		Me.Controls.Add(Me.txtEntry14)
		Me.Controls.Add(Me.txtGroup)
		Me.Controls.Add(Me.btnClear2)
		Me.Controls.Add(Me.btnClear3)
		Me.Controls.Add(Me.btnClear4)
		Me.Controls.Add(Me.btnClear5)
		Me.Controls.Add(Me.btnClear6)
		Me.Controls.Add(Me.btnClear7)
		Me.Controls.Add(Me.btnClear8)
		Me.Controls.Add(Me.btnClear9)
		Me.Controls.Add(Me.btnClear10)
		Me.Controls.Add(Me.btnClear11)
		Me.Controls.Add(Me.btnClear12)
		Me.Controls.Add(Me.btnClear13)
		Me.Controls.Add(Me.btnClear14)
		Me.Controls.Add(Me.btnCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "EditUsersDialog"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "EditUsersDialog"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
