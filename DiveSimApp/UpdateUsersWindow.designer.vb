<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateUsersWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureUpdateUsersPanel As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UpdateUsersWindow))
        Dim listViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Current UDI users list"}, -1, System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer)), System.Drawing.Color.Empty, New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim listViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Current UDI users list"}, -1, System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer)), System.Drawing.Color.Empty, New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.PictureUpdateUsersPanel = New System.Windows.Forms.PictureBox
        Me.btnSendToUDI = New System.Windows.Forms.PictureBox
        Me.btnDelete = New System.Windows.Forms.PictureBox
        Me.btnEdit = New System.Windows.Forms.PictureBox
        Me.btnNewGroup = New System.Windows.Forms.PictureBox
        Me.listGroups = New System.Windows.Forms.ListView
        Me.lblCaption = New System.Windows.Forms.Label
        Me.lblEntry13 = New System.Windows.Forms.TextBox
        Me.lblEntry14 = New System.Windows.Forms.TextBox
        Me.lblEntry12 = New System.Windows.Forms.TextBox
        Me.lblEntry11 = New System.Windows.Forms.TextBox
        Me.lblEntry10 = New System.Windows.Forms.TextBox
        Me.lblEntry9 = New System.Windows.Forms.TextBox
        Me.lblEntry8 = New System.Windows.Forms.TextBox
        Me.lblEntry7 = New System.Windows.Forms.TextBox
        Me.lblEntry6 = New System.Windows.Forms.TextBox
        Me.lblEntry5 = New System.Windows.Forms.TextBox
        Me.lblEntry4 = New System.Windows.Forms.TextBox
        Me.lblEntry3 = New System.Windows.Forms.TextBox
        Me.lblEntry2 = New System.Windows.Forms.TextBox
        Me.lblEntry1 = New System.Windows.Forms.TextBox
        Me.lblEntry15 = New System.Windows.Forms.TextBox
        Me.lblEntry16 = New System.Windows.Forms.TextBox
        Me.backupList = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'PictureUpdateUsersPanel
        '
        Me.PictureUpdateUsersPanel.Image = CType(resources.GetObject("PictureUpdateUsersPanel.Image"), System.Drawing.Image)
        Me.PictureUpdateUsersPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureUpdateUsersPanel.Name = "PictureUpdateUsersPanel"
        Me.PictureUpdateUsersPanel.Size = New System.Drawing.Size(754, 409)
        Me.PictureUpdateUsersPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureUpdateUsersPanel.TabIndex = 0
        Me.PictureUpdateUsersPanel.TabStop = False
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
        Me.btnDelete.TabIndex = 6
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
        Me.btnEdit.TabIndex = 5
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
        Me.btnNewGroup.TabIndex = 4
        Me.btnNewGroup.TabStop = False
        '
        'listGroups
        '
        Me.listGroups.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listGroups.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listGroups.Items.AddRange(New System.Windows.Forms.ListViewItem() {listViewItem1})
        Me.listGroups.LabelEdit = True
        Me.listGroups.Location = New System.Drawing.Point(14, 72)
        Me.listGroups.MultiSelect = False
        Me.listGroups.Name = "listGroups"
        Me.listGroups.Size = New System.Drawing.Size(225, 280)
        Me.listGroups.TabIndex = 7
        Me.listGroups.View = System.Windows.Forms.View.List
        '
        'lblCaption
        '
        Me.lblCaption.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Image = CType(resources.GetObject("lblCaption.Image"), System.Drawing.Image)
        Me.lblCaption.Location = New System.Drawing.Point(240, 48)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(480, 23)
        Me.lblCaption.TabIndex = 8
        Me.lblCaption.Text = """PRIDEVIO Course"" users:"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEntry13
        '
        Me.lblEntry13.BackColor = System.Drawing.Color.White
        Me.lblEntry13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry13.Enabled = False
        Me.lblEntry13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry13.Location = New System.Drawing.Point(368, 316)
        Me.lblEntry13.MaxLength = 10
        Me.lblEntry13.Name = "lblEntry13"
        Me.lblEntry13.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry13.TabIndex = 34
        Me.lblEntry13.Text = "User13"
        '
        'lblEntry14
        '
        Me.lblEntry14.BackColor = System.Drawing.Color.White
        Me.lblEntry14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry14.Enabled = False
        Me.lblEntry14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry14.Location = New System.Drawing.Point(368, 336)
        Me.lblEntry14.MaxLength = 10
        Me.lblEntry14.Name = "lblEntry14"
        Me.lblEntry14.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry14.TabIndex = 36
        Me.lblEntry14.Text = "User14"
        '
        'lblEntry12
        '
        Me.lblEntry12.BackColor = System.Drawing.Color.White
        Me.lblEntry12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry12.Enabled = False
        Me.lblEntry12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry12.Location = New System.Drawing.Point(368, 296)
        Me.lblEntry12.MaxLength = 10
        Me.lblEntry12.Name = "lblEntry12"
        Me.lblEntry12.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry12.TabIndex = 37
        Me.lblEntry12.Text = "User12"
        '
        'lblEntry11
        '
        Me.lblEntry11.BackColor = System.Drawing.Color.White
        Me.lblEntry11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry11.Enabled = False
        Me.lblEntry11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry11.Location = New System.Drawing.Point(368, 276)
        Me.lblEntry11.MaxLength = 10
        Me.lblEntry11.Name = "lblEntry11"
        Me.lblEntry11.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry11.TabIndex = 35
        Me.lblEntry11.Text = "User11"
        '
        'lblEntry10
        '
        Me.lblEntry10.BackColor = System.Drawing.Color.White
        Me.lblEntry10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry10.Enabled = False
        Me.lblEntry10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry10.Location = New System.Drawing.Point(368, 256)
        Me.lblEntry10.MaxLength = 10
        Me.lblEntry10.Name = "lblEntry10"
        Me.lblEntry10.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry10.TabIndex = 33
        Me.lblEntry10.Text = "User10"
        '
        'lblEntry9
        '
        Me.lblEntry9.BackColor = System.Drawing.Color.White
        Me.lblEntry9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry9.Enabled = False
        Me.lblEntry9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry9.Location = New System.Drawing.Point(368, 236)
        Me.lblEntry9.MaxLength = 10
        Me.lblEntry9.Name = "lblEntry9"
        Me.lblEntry9.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry9.TabIndex = 32
        Me.lblEntry9.Text = "User09"
        '
        'lblEntry8
        '
        Me.lblEntry8.BackColor = System.Drawing.Color.White
        Me.lblEntry8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry8.Enabled = False
        Me.lblEntry8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry8.Location = New System.Drawing.Point(368, 216)
        Me.lblEntry8.MaxLength = 10
        Me.lblEntry8.Name = "lblEntry8"
        Me.lblEntry8.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry8.TabIndex = 31
        Me.lblEntry8.Text = "User08"
        '
        'lblEntry7
        '
        Me.lblEntry7.BackColor = System.Drawing.Color.White
        Me.lblEntry7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry7.Enabled = False
        Me.lblEntry7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry7.Location = New System.Drawing.Point(368, 196)
        Me.lblEntry7.MaxLength = 10
        Me.lblEntry7.Name = "lblEntry7"
        Me.lblEntry7.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry7.TabIndex = 30
        Me.lblEntry7.Text = "User07"
        '
        'lblEntry6
        '
        Me.lblEntry6.BackColor = System.Drawing.Color.White
        Me.lblEntry6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry6.Enabled = False
        Me.lblEntry6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry6.Location = New System.Drawing.Point(368, 176)
        Me.lblEntry6.MaxLength = 10
        Me.lblEntry6.Name = "lblEntry6"
        Me.lblEntry6.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry6.TabIndex = 29
        Me.lblEntry6.Text = "User06"
        '
        'lblEntry5
        '
        Me.lblEntry5.BackColor = System.Drawing.Color.White
        Me.lblEntry5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry5.Enabled = False
        Me.lblEntry5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry5.Location = New System.Drawing.Point(368, 156)
        Me.lblEntry5.MaxLength = 10
        Me.lblEntry5.Name = "lblEntry5"
        Me.lblEntry5.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry5.TabIndex = 28
        Me.lblEntry5.Text = "User05"
        '
        'lblEntry4
        '
        Me.lblEntry4.BackColor = System.Drawing.Color.White
        Me.lblEntry4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry4.Enabled = False
        Me.lblEntry4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry4.Location = New System.Drawing.Point(368, 136)
        Me.lblEntry4.MaxLength = 10
        Me.lblEntry4.Name = "lblEntry4"
        Me.lblEntry4.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry4.TabIndex = 27
        Me.lblEntry4.Text = "User04"
        '
        'lblEntry3
        '
        Me.lblEntry3.BackColor = System.Drawing.Color.White
        Me.lblEntry3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry3.Enabled = False
        Me.lblEntry3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry3.Location = New System.Drawing.Point(368, 116)
        Me.lblEntry3.MaxLength = 10
        Me.lblEntry3.Name = "lblEntry3"
        Me.lblEntry3.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry3.TabIndex = 26
        Me.lblEntry3.Text = "User03"
        '
        'lblEntry2
        '
        Me.lblEntry2.BackColor = System.Drawing.Color.White
        Me.lblEntry2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry2.Enabled = False
        Me.lblEntry2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry2.Location = New System.Drawing.Point(368, 96)
        Me.lblEntry2.MaxLength = 10
        Me.lblEntry2.Name = "lblEntry2"
        Me.lblEntry2.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry2.TabIndex = 25
        Me.lblEntry2.Text = "User02"
        '
        'lblEntry1
        '
        Me.lblEntry1.BackColor = System.Drawing.Color.White
        Me.lblEntry1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry1.Enabled = False
        Me.lblEntry1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry1.Location = New System.Drawing.Point(368, 76)
        Me.lblEntry1.MaxLength = 10
        Me.lblEntry1.Name = "lblEntry1"
        Me.lblEntry1.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry1.TabIndex = 24
        Me.lblEntry1.Text = "User01"
        '
        'lblEntry15
        '
        Me.lblEntry15.BackColor = System.Drawing.Color.White
        Me.lblEntry15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry15.Enabled = False
        Me.lblEntry15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry15.Location = New System.Drawing.Point(368, 359)
        Me.lblEntry15.MaxLength = 10
        Me.lblEntry15.Name = "lblEntry15"
        Me.lblEntry15.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry15.TabIndex = 38
        Me.lblEntry15.Text = "Boat"
        '
        'lblEntry16
        '
        Me.lblEntry16.BackColor = System.Drawing.Color.White
        Me.lblEntry16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblEntry16.Enabled = False
        Me.lblEntry16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.lblEntry16.Location = New System.Drawing.Point(368, 380)
        Me.lblEntry16.MaxLength = 10
        Me.lblEntry16.Name = "lblEntry16"
        Me.lblEntry16.Size = New System.Drawing.Size(352, 14)
        Me.lblEntry16.TabIndex = 39
        Me.lblEntry16.Text = "All Users"
        '
        'backupList
        '
        Me.backupList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.backupList.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backupList.Items.AddRange(New System.Windows.Forms.ListViewItem() {listViewItem2})
        Me.backupList.LabelEdit = True
        Me.backupList.Location = New System.Drawing.Point(528, 192)
        Me.backupList.MultiSelect = False
        Me.backupList.Name = "backupList"
        Me.backupList.Size = New System.Drawing.Size(225, 280)
        Me.backupList.TabIndex = 7
        Me.backupList.View = System.Windows.Forms.View.List
        Me.backupList.Visible = False
        '
        'UpdateUsersWindow
        '
        Me.Controls.Add(Me.backupList)
        Me.Controls.Add(Me.lblEntry15)
        Me.Controls.Add(Me.lblEntry16)
        Me.Controls.Add(Me.btnSendToUDI)
        Me.Controls.Add(Me.lblEntry13)
        Me.Controls.Add(Me.lblEntry14)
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
        Me.Controls.Add(Me.PictureUpdateUsersPanel)
        Me.Name = "UpdateUsersWindow"
        Me.Size = New System.Drawing.Size(754, 409)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSendToUDI As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox
    Friend WithEvents btnEdit As System.Windows.Forms.PictureBox
    Friend WithEvents btnNewGroup As System.Windows.Forms.PictureBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents lblEntry13 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry14 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry12 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry11 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry10 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry9 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry8 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry7 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry6 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry5 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry4 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry3 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry2 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry1 As System.Windows.Forms.TextBox
    Friend WithEvents listGroups As System.Windows.Forms.ListView
    Friend WithEvents lblEntry15 As System.Windows.Forms.TextBox
    Friend WithEvents lblEntry16 As System.Windows.Forms.TextBox
    Friend WithEvents backupList As System.Windows.Forms.ListView

End Class
