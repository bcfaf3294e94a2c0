''' <summary>
''' Shown when a screen needs the UDI and none is connected. OK gives the user the chance to plug it
''' in first; the callers test for Cancel.
''' </summary>
Public Class UDIConnectedNotice
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblNotice As System.Windows.Forms.Label
    ''' <summary>
    ''' Each button's DialogResult ends ShowDialog with that result, and AcceptButton and
    ''' CancelButton bind Enter and Esc to them.
    ''' </summary>
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNotice = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNotice
        '
        Me.lblNotice.Location = New System.Drawing.Point(16, 16)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(296, 48)
        Me.lblNotice.Text = "The UDI is not connected." & vbCrLf & "Connect it to the PC and press OK."
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(152, 72)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(236, 72)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'UDIConnectedNotice
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 108)
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UDIConnectedNotice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UDI not connected"
        Me.ResumeLayout(False)
    End Sub

#End Region

End Class
