<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgrammerForm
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

    Friend WithEvents ButtonNo As System.Windows.Forms.Button
    Friend WithEvents ButtonYes As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurrSoftwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNewSoftwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ButtonNo = New System.Windows.Forms.Button()
        Me.ButtonYes = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBoxSerialNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxCurrSoftwareVersion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxNewSoftwareVersion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ButtonNo
        '
        Me.ButtonNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonNo.Location = New System.Drawing.Point(365, 176)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.TabIndex = 9
        Me.ButtonNo.Text = "No"
        '
        'ButtonYes
        '
        Me.ButtonYes.Location = New System.Drawing.Point(272, 176)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.TabIndex = 8
        Me.ButtonYes.Text = "Yes"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 215)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(456, 23)
        Me.ProgressBar1.TabIndex = 10
        '
        'TextBoxSerialNumber
        '
        Me.TextBoxSerialNumber.Location = New System.Drawing.Point(224, 17)
        Me.TextBoxSerialNumber.Name = "TextBoxSerialNumber"
        Me.TextBoxSerialNumber.ReadOnly = True
        Me.TextBoxSerialNumber.Size = New System.Drawing.Size(216, 21)
        Me.TextBoxSerialNumber.TabIndex = 2
        Me.TextBoxSerialNumber.TabStop = False
        Me.TextBoxSerialNumber.Text = ""
        Me.TextBoxSerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Current Model Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Current UDI software Revision:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCurrSoftwareVersion
        '
        Me.TextBoxCurrSoftwareVersion.Location = New System.Drawing.Point(304, 53)
        Me.TextBoxCurrSoftwareVersion.Name = "TextBoxCurrSoftwareVersion"
        Me.TextBoxCurrSoftwareVersion.ReadOnly = True
        Me.TextBoxCurrSoftwareVersion.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxCurrSoftwareVersion.TabIndex = 4
        Me.TextBoxCurrSoftwareVersion.TabStop = False
        Me.TextBoxCurrSoftwareVersion.Text = ""
        Me.TextBoxCurrSoftwareVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(288, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "New UDI software version available on your PC:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNewSoftwareVersion
        '
        Me.TextBoxNewSoftwareVersion.Location = New System.Drawing.Point(304, 89)
        Me.TextBoxNewSoftwareVersion.Name = "TextBoxNewSoftwareVersion"
        Me.TextBoxNewSoftwareVersion.ReadOnly = True
        Me.TextBoxNewSoftwareVersion.Size = New System.Drawing.Size(136, 21)
        Me.TextBoxNewSoftwareVersion.TabIndex = 6
        Me.TextBoxNewSoftwareVersion.TabStop = False
        Me.TextBoxNewSoftwareVersion.Text = ""
        Me.TextBoxNewSoftwareVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(360, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Do you want to upgrade with new UDI software ?"
        '
        'ProgrammerForm
        '
        Me.AcceptButton = Me.ButtonYes
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ButtonNo
        Me.ClientSize = New System.Drawing.Size(456, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxNewSoftwareVersion)
        Me.Controls.Add(Me.TextBoxCurrSoftwareVersion)
        Me.Controls.Add(Me.TextBoxSerialNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ButtonYes)
        Me.Controls.Add(Me.ButtonNo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgrammerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UDI Software Update"
        Me.ResumeLayout(False)

    End Sub

End Class
