''' <summary>
''' The program's name and version. The update button closes it with m_doUpgrade set, and the main
''' window then looks for a UDI software update.
''' </summary>
Public Class AboutDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays False when the dialog is closed with OK, Escape or the title bar; only
    ''' btnUpgrade_Click sets it.
    ''' </summary>
    Public m_doUpgrade As Boolean

    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents btnUpgrade As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProduct = New System.Windows.Forms.Label
        Me.btnUpgrade = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(16, 16)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(296, 40)
        '
        'btnUpgrade
        '
        Me.btnUpgrade.Location = New System.Drawing.Point(16, 72)
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(160, 23)
        Me.btnUpgrade.Text = "UDI software update"
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(236, 72)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Text = "OK"
        '
        'AboutDlg
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(328, 108)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.btnUpgrade)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About DiveSim"
        Me.ResumeLayout(False)
    End Sub

#End Region

    Private Sub AboutDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label shows two lines: the product name, then the running assembly's version.
        lblProduct.Text = "DiveSim" & vbCrLf & "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click
        m_doUpgrade = True
        ' Close sets no DialogResult, so ShowDialog returns Cancel here and callers must check
        ' m_doUpgrade rather than the result.
        Close()
    End Sub

End Class
