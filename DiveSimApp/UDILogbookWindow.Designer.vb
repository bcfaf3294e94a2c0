<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDILogbookWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnLoadDive As System.Windows.Forms.PictureBox
    Friend WithEvents PictureUDILogbookPanel As System.Windows.Forms.PictureBox
    Friend WithEvents listDives As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDive As System.Windows.Forms.PictureBox
    Friend WithEvents listUdis As System.Windows.Forms.ListView
    Friend WithEvents Udi As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDILogbookWindow))
        Me.btnLoadDive = New System.Windows.Forms.PictureBox
        Me.PictureUDILogbookPanel = New System.Windows.Forms.PictureBox
        Me.listDives = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.listUdis = New System.Windows.Forms.ListView
        Me.Udi = New System.Windows.Forms.ColumnHeader
        Me.btnDive = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnLoadDive
        '
        Me.btnLoadDive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoadDive.Image = CType(resources.GetObject("btnLoadDive.Image"), System.Drawing.Image)
        Me.btnLoadDive.Location = New System.Drawing.Point(644, 366)
        Me.btnLoadDive.Name = "btnLoadDive"
        Me.btnLoadDive.Size = New System.Drawing.Size(97, 32)
        Me.btnLoadDive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnLoadDive.TabIndex = 8
        Me.btnLoadDive.TabStop = False
        '
        'PictureUDILogbookPanel
        '
        Me.PictureUDILogbookPanel.Image = CType(resources.GetObject("PictureUDILogbookPanel.Image"), System.Drawing.Image)
        Me.PictureUDILogbookPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureUDILogbookPanel.Name = "PictureUDILogbookPanel"
        Me.PictureUDILogbookPanel.Size = New System.Drawing.Size(754, 409)
        Me.PictureUDILogbookPanel.TabIndex = 0
        Me.PictureUDILogbookPanel.TabStop = False
        '
        'listDives
        '
        Me.listDives.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listDives.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listDives.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listDives.GridLines = True
        Me.listDives.Location = New System.Drawing.Point(151, 72)
        Me.listDives.MultiSelect = False
        Me.listDives.Name = "listDives"
        Me.listDives.Size = New System.Drawing.Size(363, 280)
        Me.listDives.TabIndex = 11
        Me.listDives.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date, time and index"
        Me.ColumnHeader1.Width = 362
        '
        'listUdis
        '
        Me.listUdis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listUdis.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Udi})
        Me.listUdis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listUdis.GridLines = True
        Me.listUdis.Location = New System.Drawing.Point(14, 72)
        Me.listUdis.MultiSelect = False
        Me.listUdis.Name = "listUdis"
        Me.listUdis.Size = New System.Drawing.Size(138, 280)
        Me.listUdis.TabIndex = 12
        Me.listUdis.View = System.Windows.Forms.View.Details
        '
        'Udi
        '
        Me.Udi.Text = "UDI"
        Me.Udi.Width = 136
        '
        'btnDive
        '
        Me.btnDive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDive.Image = CType(resources.GetObject("btnDive.Image"), System.Drawing.Image)
        Me.btnDive.Location = New System.Drawing.Point(435, 47)
        Me.btnDive.Name = "btnDive"
        Me.btnDive.Size = New System.Drawing.Size(79, 24)
        Me.btnDive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDive.TabIndex = 9
        Me.btnDive.TabStop = False
        '
        'UDILogbookWindow
        '
        Me.Controls.Add(Me.listDives)
        Me.Controls.Add(Me.listUdis)
        Me.Controls.Add(Me.btnDive)
        Me.Controls.Add(Me.btnLoadDive)
        Me.Controls.Add(Me.PictureUDILogbookPanel)
        Me.Name = "UDILogbookWindow"
        Me.Size = New System.Drawing.Size(754, 409)
        Me.ResumeLayout(False)

    End Sub

End Class
