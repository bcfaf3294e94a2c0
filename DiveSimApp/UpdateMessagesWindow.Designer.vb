Partial Class UpdateMessagesWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UpdateMessagesWindow))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Current UDI messages list"}, -1, System.Drawing.Color.FromArgb(CType(227, Byte), CType(184, Byte), CType(17, Byte)), System.Drawing.Color.Empty, New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Current UDI messages list"}, -1, System.Drawing.Color.FromArgb(CType(227, Byte), CType(184, Byte), CType(17, Byte)), System.Drawing.Color.Empty, New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.PictureUpdateMessagesPanel = New System.Windows.Forms.PictureBox
        Me.btnSendToUDI = New System.Windows.Forms.PictureBox
        Me.btnDelete = New System.Windows.Forms.PictureBox
        Me.btnEdit = New System.Windows.Forms.PictureBox
        Me.btnNewGroup = New System.Windows.Forms.PictureBox
        Me.listGroups = New System.Windows.Forms.ListView
        Me.lblCaption = New System.Windows.Forms.Label
        Me.lblEntry1 = New System.Windows.Forms.TextBox
        Me.lblEntry2 = New System.Windows.Forms.TextBox
        Me.lblEntry3 = New System.Windows.Forms.TextBox
        Me.lblEntry4 = New System.Windows.Forms.TextBox
        Me.lblEntry5 = New System.Windows.Forms.TextBox
        Me.lblEntry6 = New System.Windows.Forms.TextBox
        Me.lblEntry12 = New System.Windows.Forms.TextBox
        Me.lblEntry11 = New System.Windows.Forms.TextBox
        Me.lblEntry10 = New System.Windows.Forms.TextBox
        Me.lblEntry9 = New System.Windows.Forms.TextBox
        Me.lblEntry8 = New System.Windows.Forms.TextBox
        Me.lblEntry7 = New System.Windows.Forms.TextBox
        Me.lblEntry13 = New System.Windows.Forms.TextBox
        Me.lblEntry14 = New System.Windows.Forms.TextBox
        Me.lblEntry15 = New System.Windows.Forms.TextBox
        Me.backupList = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'PictureUpdateMessagesPanel
        '
        Me.PictureUpdateMessagesPanel.Image = CType(resources.GetObject("PictureUpdateMessagesPanel.Image"), System.Drawing.Image)
        Me.PictureUpdateMessagesPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureUpdateMessagesPanel.Name = "PictureUpdateMessagesPanel"
        Me.PictureUpdateMessagesPanel.Size = New System.Drawing.Size(754, 409)
        Me.PictureUpdateMessagesPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureUpdateMessagesPanel.TabIndex = 0
        Me.PictureUpdateMessagesPanel.TabStop = False
        '
        'btnSendToUDI
        '
        Me.btnSendToUDI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendToUDI.Image = CType(resources.GetObject("btnSendToUDI.Image"), System.Drawing.Image)
        Me.btnSendToUDI.Location = New System.Drawing.Point(624, 24)
        Me.btnSendToUDI.Name = "btnSendToUDI"
        Me.btnSendToUDI.Size = New System.Drawing.Size(112, 32)
        Me.btnSendToUDI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnSendToUDI.TabIndex = 3
        Me.btnSendToUDI.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(160, 47)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(79, 24)
        Me.btnDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.TabStop = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(102, 47)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(58, 24)
        Me.btnEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.TabStop = False
        Me.btnEdit.Visible = False
        '
        'btnNewGroup
        '
        Me.btnNewGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNewGroup.Image = CType(resources.GetObject("btnNewGroup.Image"), System.Drawing.Image)
        Me.btnNewGroup.Location = New System.Drawing.Point(16, 47)
        Me.btnNewGroup.Name = "btnNewGroup"
        Me.btnNewGroup.Size = New System.Drawing.Size(88, 24)
        Me.btnNewGroup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnNewGroup.TabIndex = 7
        Me.btnNewGroup.TabStop = False
        '
        'listGroups
        '
        Me.listGroups.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listGroups.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listGroups.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.listGroups.LabelEdit = True
        Me.listGroups.Location = New System.Drawing.Point(14, 72)
        Me.listGroups.MultiSelect = False
        Me.listGroups.Name = "listGroups"
        Me.listGroups.Size = New System.Drawing.Size(225, 280)
        Me.listGroups.TabIndex = 10
        Me.listGroups.View = System.Windows.Forms.View.List
        '
        'lblCaption
        '
        Me.lblCaption.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Image = CType(resources.GetObject("lblCaption.Image"), System.Drawing.Image)
        Me.lblCaption.Location = New System.Drawing.Point(240, 48)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(480, 23)
        Me.lblCaption.TabIndex = 11
        Me.lblCaption.Text = """My gand"" messages:"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEntry1
        '
        Me.lblEntry1.BackColor = System.Drawing.Color.White
        Me.lblEntry1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry1.Enabled = False
        Me.lblEntry1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry1.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry1.Location = New System.Drawing.Point(368, 76)
        Me.lblEntry1.MaxLength = 20
        Me.lblEntry1.Name = "lblEntry1"
        Me.lblEntry1.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry1.TabIndex = 12
        Me.lblEntry1.Text = "Label1"
        '
        'lblEntry2
        '
        Me.lblEntry2.BackColor = System.Drawing.Color.White
        Me.lblEntry2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry2.Enabled = False
        Me.lblEntry2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry2.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry2.Location = New System.Drawing.Point(368, 96)
        Me.lblEntry2.MaxLength = 20
        Me.lblEntry2.Name = "lblEntry2"
        Me.lblEntry2.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry2.TabIndex = 13
        Me.lblEntry2.Text = "Label1"
        '
        'lblEntry3
        '
        Me.lblEntry3.BackColor = System.Drawing.Color.White
        Me.lblEntry3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry3.Enabled = False
        Me.lblEntry3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry3.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry3.Location = New System.Drawing.Point(368, 116)
        Me.lblEntry3.MaxLength = 20
        Me.lblEntry3.Name = "lblEntry3"
        Me.lblEntry3.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry3.TabIndex = 14
        Me.lblEntry3.Text = "Label1"
        '
        'lblEntry4
        '
        Me.lblEntry4.BackColor = System.Drawing.Color.White
        Me.lblEntry4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry4.Enabled = False
        Me.lblEntry4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry4.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry4.Location = New System.Drawing.Point(368, 136)
        Me.lblEntry4.MaxLength = 20
        Me.lblEntry4.Name = "lblEntry4"
        Me.lblEntry4.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry4.TabIndex = 15
        Me.lblEntry4.Text = "Label1"
        '
        'lblEntry5
        '
        Me.lblEntry5.BackColor = System.Drawing.Color.White
        Me.lblEntry5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry5.Enabled = False
        Me.lblEntry5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry5.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry5.Location = New System.Drawing.Point(368, 156)
        Me.lblEntry5.MaxLength = 20
        Me.lblEntry5.Name = "lblEntry5"
        Me.lblEntry5.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry5.TabIndex = 16
        Me.lblEntry5.Text = "Label1"
        '
        'lblEntry6
        '
        Me.lblEntry6.BackColor = System.Drawing.Color.White
        Me.lblEntry6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry6.Enabled = False
        Me.lblEntry6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry6.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry6.Location = New System.Drawing.Point(368, 176)
        Me.lblEntry6.MaxLength = 20
        Me.lblEntry6.Name = "lblEntry6"
        Me.lblEntry6.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry6.TabIndex = 17
        Me.lblEntry6.Text = "Label1"
        '
        'lblEntry12
        '
        Me.lblEntry12.BackColor = System.Drawing.Color.White
        Me.lblEntry12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry12.Enabled = False
        Me.lblEntry12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry12.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry12.Location = New System.Drawing.Point(368, 296)
        Me.lblEntry12.MaxLength = 20
        Me.lblEntry12.Name = "lblEntry12"
        Me.lblEntry12.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry12.TabIndex = 23
        Me.lblEntry12.Text = "Label1"
        '
        'lblEntry11
        '
        Me.lblEntry11.BackColor = System.Drawing.Color.White
        Me.lblEntry11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry11.Enabled = False
        Me.lblEntry11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry11.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry11.Location = New System.Drawing.Point(368, 276)
        Me.lblEntry11.MaxLength = 20
        Me.lblEntry11.Name = "lblEntry11"
        Me.lblEntry11.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry11.TabIndex = 22
        Me.lblEntry11.Text = "Label1"
        '
        'lblEntry10
        '
        Me.lblEntry10.BackColor = System.Drawing.Color.White
        Me.lblEntry10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry10.Enabled = False
        Me.lblEntry10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry10.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry10.Location = New System.Drawing.Point(368, 256)
        Me.lblEntry10.MaxLength = 20
        Me.lblEntry10.Name = "lblEntry10"
        Me.lblEntry10.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry10.TabIndex = 21
        Me.lblEntry10.Text = "Label1"
        '
        'lblEntry9
        '
        Me.lblEntry9.BackColor = System.Drawing.Color.White
        Me.lblEntry9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry9.Enabled = False
        Me.lblEntry9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry9.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry9.Location = New System.Drawing.Point(368, 236)
        Me.lblEntry9.MaxLength = 20
        Me.lblEntry9.Name = "lblEntry9"
        Me.lblEntry9.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry9.TabIndex = 20
        Me.lblEntry9.Text = "Label1"
        '
        'lblEntry8
        '
        Me.lblEntry8.BackColor = System.Drawing.Color.White
        Me.lblEntry8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry8.Enabled = False
        Me.lblEntry8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry8.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry8.Location = New System.Drawing.Point(368, 216)
        Me.lblEntry8.MaxLength = 20
        Me.lblEntry8.Name = "lblEntry8"
        Me.lblEntry8.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry8.TabIndex = 19
        Me.lblEntry8.Text = "Label1"
        '
        'lblEntry7
        '
        Me.lblEntry7.BackColor = System.Drawing.Color.White
        Me.lblEntry7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry7.Enabled = False
        Me.lblEntry7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry7.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry7.Location = New System.Drawing.Point(368, 196)
        Me.lblEntry7.MaxLength = 20
        Me.lblEntry7.Name = "lblEntry7"
        Me.lblEntry7.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry7.TabIndex = 18
        Me.lblEntry7.Text = "Label1"
        '
        'lblEntry13
        '
        Me.lblEntry13.BackColor = System.Drawing.Color.White
        Me.lblEntry13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry13.Enabled = False
        Me.lblEntry13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry13.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry13.Location = New System.Drawing.Point(368, 316)
        Me.lblEntry13.MaxLength = 20
        Me.lblEntry13.Name = "lblEntry13"
        Me.lblEntry13.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry13.TabIndex = 22
        Me.lblEntry13.Text = "Label1"
        '
        'lblEntry14
        '
        Me.lblEntry14.BackColor = System.Drawing.Color.White
        Me.lblEntry14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry14.Enabled = False
        Me.lblEntry14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry14.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry14.Location = New System.Drawing.Point(368, 337)
        Me.lblEntry14.MaxLength = 20
        Me.lblEntry14.Name = "lblEntry14"
        Me.lblEntry14.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry14.TabIndex = 24
        Me.lblEntry14.Text = "Remote SOS"
        '
        'lblEntry15
        '
        Me.lblEntry15.BackColor = System.Drawing.Color.White
        Me.lblEntry15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry15.Enabled = False
        Me.lblEntry15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry15.ForeColor = System.Drawing.Color.FromArgb(CType(114, Byte), CType(115, Byte), CType(117, Byte))
        Me.lblEntry15.Location = New System.Drawing.Point(368, 359)
        Me.lblEntry15.MaxLength = 20
        Me.lblEntry15.Name = "lblEntry15"
        Me.lblEntry15.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry15.TabIndex = 25
        Me.lblEntry15.Text = "Remote Homing"
        '
        'backupList
        '
        Me.backupList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.backupList.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backupList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.backupList.LabelEdit = True
        Me.backupList.Location = New System.Drawing.Point(448, 328)
        Me.backupList.MultiSelect = False
        Me.backupList.Name = "backupList"
        Me.backupList.Size = New System.Drawing.Size(225, 280)
        Me.backupList.TabIndex = 10
        Me.backupList.View = System.Windows.Forms.View.List
        Me.backupList.Visible = False
        '
        'UpdateMessagesWindow
        '
        Me.Controls.Add(Me.backupList)
        Me.Controls.Add(Me.lblEntry15)
        Me.Controls.Add(Me.lblEntry14)
        Me.Controls.Add(Me.btnSendToUDI)
        Me.Controls.Add(Me.lblEntry13)
        Me.Controls.Add(Me.lblEntry12)
        Me.Controls.Add(Me.lblEntry11)
        Me.Controls.Add(Me.lblEntry10)
        Me.Controls.Add(Me.lblEntry9)
        Me.Controls.Add(Me.lblEntry8)
        Me.Controls.Add(Me.lblEntry7)
        Me.Controls.Add(Me.lblEntry6)
        Me.Controls.Add(Me.lblEntry5)
        Me.Controls.Add(Me.lblEntry4)
        Me.Controls.Add(Me.lblEntry3)
        Me.Controls.Add(Me.lblEntry2)
        Me.Controls.Add(Me.lblEntry1)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.listGroups)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnNewGroup)
        Me.Controls.Add(Me.PictureUpdateMessagesPanel)
        Me.Name = "UpdateMessagesWindow"
        Me.Size = New System.Drawing.Size(754, 409)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureUpdateMessagesPanel As System.Windows.Forms.PictureBox
    Friend WithEvents btnSendToUDI As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox
    Friend WithEvents btnEdit As System.Windows.Forms.PictureBox
    Friend WithEvents btnNewGroup As System.Windows.Forms.PictureBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents lblEntry1 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry2 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry3 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry4 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry5 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry6 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry12 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry11 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry10 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry9 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry8 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry7 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry13 As System.Windows.Forms.TextBox
    Friend WithEvents listGroups As System.Windows.Forms.ListView
    Friend WithEvents lblEntry14 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry15 As System.Windows.Forms.TextBox
    Friend WithEvents backupList As System.Windows.Forms.ListView
End Class
