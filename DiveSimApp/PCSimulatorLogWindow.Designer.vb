Partial Class PCSimulatorLogWindow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictuePCSimulatorLogPanel As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnLoadDive As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PCSimulatorLogWindow))
        Me.PictuePCSimulatorLogPanel = New System.Windows.Forms.PictureBox
        Me.btnLoadDive = New System.Windows.Forms.PictureBox
        Me.btnDelete = New System.Windows.Forms.PictureBox
        Me.listSimulations = New System.Windows.Forms.ListView
        Me.Filename = New System.Windows.Forms.ColumnHeader
        Me.listSimulationFiles = New System.Windows.Forms.ListView
        Me.DateTimeIndex = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'PictuePCSimulatorLogPanel
        '
        Me.PictuePCSimulatorLogPanel.Image = CType(resources.GetObject("PictuePCSimulatorLogPanel.Image"), System.Drawing.Image)
        Me.PictuePCSimulatorLogPanel.Location = New System.Drawing.Point(0, 0)
        Me.PictuePCSimulatorLogPanel.Name = "PictuePCSimulatorLogPanel"
        Me.PictuePCSimulatorLogPanel.Size = New System.Drawing.Size(754, 409)
        Me.PictuePCSimulatorLogPanel.TabIndex = 0
        Me.PictuePCSimulatorLogPanel.TabStop = False
        '
        'btnLoadDive
        '
        Me.btnLoadDive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoadDive.Image = CType(resources.GetObject("btnLoadDive.Image"), System.Drawing.Image)
        Me.btnLoadDive.Location = New System.Drawing.Point(644, 366)
        Me.btnLoadDive.Name = "btnLoadDive"
        Me.btnLoadDive.Size = New System.Drawing.Size(97, 32)
        Me.btnLoadDive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnLoadDive.TabIndex = 1
        Me.btnLoadDive.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(435, 47)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(79, 24)
        Me.btnDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.TabStop = False
        '
        'listSimulations
        '
        Me.listSimulations.AutoArrange = False
        Me.listSimulations.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listSimulations.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Filename})
        Me.listSimulations.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listSimulations.FullRowSelect = True
        Me.listSimulations.GridLines = True
        Me.listSimulations.Location = New System.Drawing.Point(14, 72)
        Me.listSimulations.MultiSelect = False
        Me.listSimulations.Name = "listSimulations"
        Me.listSimulations.Size = New System.Drawing.Size(138, 280)
        Me.listSimulations.TabIndex = 3
        Me.listSimulations.View = System.Windows.Forms.View.Details
        '
        'Filename
        '
        Me.Filename.Text = "File name"
        Me.Filename.Width = 137
        '
        'listSimulationFiles
        '
        Me.listSimulationFiles.AutoArrange = False
        Me.listSimulationFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listSimulationFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DateTimeIndex})
        Me.listSimulationFiles.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listSimulationFiles.FullRowSelect = True
        Me.listSimulationFiles.GridLines = True
        Me.listSimulationFiles.Location = New System.Drawing.Point(151, 72)
        Me.listSimulationFiles.MultiSelect = False
        Me.listSimulationFiles.Name = "listSimulationFiles"
        Me.listSimulationFiles.Size = New System.Drawing.Size(363, 280)
        Me.listSimulationFiles.TabIndex = 3
        Me.listSimulationFiles.View = System.Windows.Forms.View.Details
        '
        'DateTimeIndex
        '
        Me.DateTimeIndex.Text = "Date, time and index"
        Me.DateTimeIndex.Width = 361
        '
        'PCSimulatorLogWindow
        '
        Me.Controls.Add(Me.listSimulationFiles)
        Me.Controls.Add(Me.listSimulations)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnLoadDive)
        Me.Controls.Add(Me.PictuePCSimulatorLogPanel)
        Me.Name = "PCSimulatorLogWindow"
        Me.Size = New System.Drawing.Size(754, 409)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listSimulations As System.Windows.Forms.ListView
    Friend WithEvents Filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents listSimulationFiles As System.Windows.Forms.ListView
    Friend WithEvents DateTimeIndex As System.Windows.Forms.ColumnHeader

End Class
