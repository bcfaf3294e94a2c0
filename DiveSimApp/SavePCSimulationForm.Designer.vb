Partial Public Class SavePCSimulationForm
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblNewName As System.Windows.Forms.Label
    Friend WithEvents txtNewName As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectName As System.Windows.Forms.Label
    Friend WithEvents listNames As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblNewName = New System.Windows.Forms.Label
        Me.txtNewName = New System.Windows.Forms.TextBox
        Me.lblSelectName = New System.Windows.Forms.Label
        Me.listNames = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(344, 264)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(256, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'lblNewName
        '
        Me.lblNewName.Location = New System.Drawing.Point(8, 16)
        Me.lblNewName.Name = "lblNewName"
        Me.lblNewName.TabIndex = 2
        Me.lblNewName.Text = "Enter new name:"
        '
        'txtNewName
        '
        Me.txtNewName.Location = New System.Drawing.Point(8, 32)
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(408, 20)
        Me.txtNewName.TabIndex = 3
        Me.txtNewName.Text = ""
        '
        'lblSelectName
        '
        Me.lblSelectName.Location = New System.Drawing.Point(8, 72)
        Me.lblSelectName.Name = "lblSelectName"
        Me.lblSelectName.Size = New System.Drawing.Size(144, 23)
        Me.lblSelectName.TabIndex = 4
        Me.lblSelectName.Text = "Select existing name:"
        '
        'listNames
        '
        Me.listNames.Location = New System.Drawing.Point(8, 96)
        Me.listNames.Name = "listNames"
        Me.listNames.Size = New System.Drawing.Size(408, 160)
        Me.listNames.TabIndex = 5
        '
        'SavePCSimulationForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 297)
        Me.Controls.Add(Me.listNames)
        Me.Controls.Add(Me.lblSelectName)
        Me.Controls.Add(Me.txtNewName)
        Me.Controls.Add(Me.lblNewName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SavePCSimulationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Simulation"
        Me.ResumeLayout(False)

    End Sub

End Class
