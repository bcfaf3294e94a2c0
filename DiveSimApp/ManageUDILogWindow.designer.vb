<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageUDILogWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureManageUDILogPanel As System.Windows.Forms.PictureBox
    Friend WithEvents btnGetFromUDI As System.Windows.Forms.PictureBox
    Friend WithEvents listLogs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEraseUDI As System.Windows.Forms.PictureBox
    Friend WithEvents btnRefresh As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ManageUDILogWindow))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Date, time and index"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.PictureManageUDILogPanel = New System.Windows.Forms.PictureBox
        Me.btnGetFromUDI = New System.Windows.Forms.PictureBox
        Me.listLogs = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.btnDelete = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnEraseUDI = New System.Windows.Forms.PictureBox
        Me.btnRefresh = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'PictureManageUDILogPanel
        '
        Me.PictureManageUDILogPanel.Image = CType(resources.GetObject("PictureManageUDILogPanel.Image"), System.Drawing.Image)
        Me.PictureManageUDILogPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureManageUDILogPanel.Name = "PictureManageUDILogPanel"
        Me.PictureManageUDILogPanel.Size = New System.Drawing.Size(802, 513)
        Me.PictureManageUDILogPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureManageUDILogPanel.TabIndex = 0
        Me.PictureManageUDILogPanel.TabStop = False
        '
        'btnGetFromUDI
        '
        Me.btnGetFromUDI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGetFromUDI.Image = CType(resources.GetObject("btnGetFromUDI.Image"), System.Drawing.Image)
        Me.btnGetFromUDI.Location = New System.Drawing.Point(653, 445)
        Me.btnGetFromUDI.Name = "btnGetFromUDI"
        Me.btnGetFromUDI.Size = New System.Drawing.Size(112, 32)
        Me.btnGetFromUDI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnGetFromUDI.TabIndex = 1
        Me.btnGetFromUDI.TabStop = False
        '
        'listLogs
        '
        Me.listLogs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listLogs.CheckBoxes = True
        Me.listLogs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listLogs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listLogs.GridLines = True
        ListViewItem1.StateImageIndex = 0
        Me.listLogs.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.listLogs.Location = New System.Drawing.Point(37, 126)
        Me.listLogs.Name = "listLogs"
        Me.listLogs.Size = New System.Drawing.Size(225, 306)
        Me.listLogs.TabIndex = 2
        Me.listLogs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 225
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(288, 136)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(79, 24)
        Me.btnDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.TabStop = False
        Me.btnDelete.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(36, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(728, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "To save your dives on your PC, please select the wanted logs and press ""Get from " & _
            "UDI"". Multiple select is available."
        '
        'btnEraseUDI
        '
        Me.btnEraseUDI.Image = CType(resources.GetObject("btnEraseUDI.Image"), System.Drawing.Image)
        Me.btnEraseUDI.Location = New System.Drawing.Point(672, 136)
        Me.btnEraseUDI.Name = "btnEraseUDI"
        Me.btnEraseUDI.Size = New System.Drawing.Size(94, 24)
        Me.btnEraseUDI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnEraseUDI.TabIndex = 5
        Me.btnEraseUDI.TabStop = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(568, 445)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(72, 32)
        Me.btnRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnRefresh.TabIndex = 6
        Me.btnRefresh.TabStop = False
        '
        'ManageUDILogWindow
        '
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnEraseUDI)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.listLogs)
        Me.Controls.Add(Me.btnGetFromUDI)
        Me.Controls.Add(Me.PictureManageUDILogPanel)
        Me.Name = "ManageUDILogWindow"
        Me.Size = New System.Drawing.Size(802, 513)
        Me.ResumeLayout(False)

    End Sub

End Class
