<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDISimulatorLogWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureUDISimulatorLogPanel As System.Windows.Forms.PictureBox
    Friend WithEvents btnLoadDive As System.Windows.Forms.PictureBox
    Friend WithEvents listDives As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents listUdis As System.Windows.Forms.ListView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UDISimulatorLogWindow))
        Me.PictureUDISimulatorLogPanel = New System.Windows.Forms.PictureBox
        Me.btnDelete = New System.Windows.Forms.PictureBox
        Me.btnLoadDive = New System.Windows.Forms.PictureBox
        Me.listUdis = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.listDives = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'PictureUDISimulatorLogPanel
        '
        Me.PictureUDISimulatorLogPanel.Image = CType(resources.GetObject("PictureUDISimulatorLogPanel.Image"), System.Drawing.Image)
        Me.PictureUDISimulatorLogPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictureUDISimulatorLogPanel.Name = "PictureUDISimulatorLogPanel"
        Me.PictureUDISimulatorLogPanel.Size = New System.Drawing.Size(754, 409)
        Me.PictureUDISimulatorLogPanel.TabIndex = 0
        Me.PictureUDISimulatorLogPanel.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(435, 47)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(79, 24)
        Me.btnDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.TabStop = False
        '
        'btnLoadDive
        '
        Me.btnLoadDive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoadDive.Image = CType(resources.GetObject("btnLoadDive.Image"), System.Drawing.Image)
        Me.btnLoadDive.Location = New System.Drawing.Point(644, 366)
        Me.btnLoadDive.Name = "btnLoadDive"
        Me.btnLoadDive.Size = New System.Drawing.Size(97, 32)
        Me.btnLoadDive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnLoadDive.TabIndex = 3
        Me.btnLoadDive.TabStop = False
        '
        'listUdis
        '
        Me.listUdis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listUdis.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.listUdis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listUdis.GridLines = True
        Me.listUdis.Location = New System.Drawing.Point(14, 72)
        Me.listUdis.MultiSelect = False
        Me.listUdis.Name = "listUdis"
        Me.listUdis.Size = New System.Drawing.Size(138, 280)
        Me.listUdis.TabIndex = 4
        Me.listUdis.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "UDI"
        Me.ColumnHeader2.Width = 135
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
        Me.listDives.TabIndex = 4
        Me.listDives.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date, time and index"
        Me.ColumnHeader1.Width = 362
        '
        'UDISimulatorLogWindow
        '
        Me.Controls.Add(Me.listDives)
        Me.Controls.Add(Me.listUdis)
        Me.Controls.Add(Me.btnLoadDive)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.PictureUDISimulatorLogPanel)
        Me.Name = "UDISimulatorLogWindow"
        Me.Size = New System.Drawing.Size(754, 409)
        Me.ResumeLayout(False)

    End Sub

End Class
