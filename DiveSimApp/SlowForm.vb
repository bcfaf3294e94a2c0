''' <summary>
''' The small borderless warning that DiveSimulatorWindow's tmrSlow shows and hides in turn while
''' the ascent is too fast.
''' </summary>
Public Class SlowForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblSlow As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSlow = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblSlow
        '
        Me.lblSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSlow.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlow.ForeColor = System.Drawing.Color.White
        Me.lblSlow.Name = "lblSlow"
        Me.lblSlow.Text = "SLOW!"
        Me.lblSlow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SlowForm
        '
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(71, 30)
        Me.Controls.Add(Me.lblSlow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SlowForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ascent too fast"
        Me.TopMost = True
        Me.ResumeLayout(False)
    End Sub

#End Region

    ''' <summary>
    ''' Blinking must not take the focus from the simulator's buttons.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

End Class
