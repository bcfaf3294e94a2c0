''' <summary>
''' The Dive Database screen: the saved PC simulations, the saved UDI simulations and the logbook
''' of dives downloaded from the UDI, one at a time, chosen by the three buttons.
''' </summary>
Public Class DatabaseWindow
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents btnPCSimulations As System.Windows.Forms.Button
    Friend WithEvents btnUDISimulations As System.Windows.Forms.Button
    Friend WithEvents btnUDILogbook As System.Windows.Forms.Button
    ''' <summary>
    ''' All three log panels have the same location and size, so they overlap and only the visible
    ''' one is seen; at start the PC panel is visible and the other two are hidden.
    ''' </summary>
    Friend WithEvents itsPCSimulatorLogWindow As DiveSimApp.PCSimulatorLogWindow
    Friend WithEvents itsUDISimulatorLogWindow As DiveSimApp.UDISimulatorLogWindow
    Friend WithEvents itsUDILogbookWindow As DiveSimApp.UDILogbookWindow

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPCSimulations = New System.Windows.Forms.Button
        Me.btnUDISimulations = New System.Windows.Forms.Button
        Me.btnUDILogbook = New System.Windows.Forms.Button
        Me.itsPCSimulatorLogWindow = New DiveSimApp.PCSimulatorLogWindow
        Me.itsUDISimulatorLogWindow = New DiveSimApp.UDISimulatorLogWindow
        Me.itsUDILogbookWindow = New DiveSimApp.UDILogbookWindow
        Me.SuspendLayout()
        '
        'btnPCSimulations
        '
        Me.btnPCSimulations.Location = New System.Drawing.Point(24, 48)
        Me.btnPCSimulations.Name = "btnPCSimulations"
        Me.btnPCSimulations.Size = New System.Drawing.Size(140, 28)
        Me.btnPCSimulations.Text = "PC Simulations"
        '
        'btnUDISimulations
        '
        Me.btnUDISimulations.Location = New System.Drawing.Point(168, 48)
        Me.btnUDISimulations.Name = "btnUDISimulations"
        Me.btnUDISimulations.Size = New System.Drawing.Size(140, 28)
        Me.btnUDISimulations.Text = "UDI Simulations"
        '
        'btnUDILogbook
        '
        Me.btnUDILogbook.Location = New System.Drawing.Point(312, 48)
        Me.btnUDILogbook.Name = "btnUDILogbook"
        Me.btnUDILogbook.Size = New System.Drawing.Size(140, 28)
        Me.btnUDILogbook.Text = "UDI Logbook"
        '
        'itsPCSimulatorLogWindow
        '
        Me.itsPCSimulatorLogWindow.Location = New System.Drawing.Point(24, 80)
        Me.itsPCSimulatorLogWindow.Name = "itsPCSimulatorLogWindow"
        Me.itsPCSimulatorLogWindow.Size = New System.Drawing.Size(754, 409)
        '
        'itsUDISimulatorLogWindow
        '
        Me.itsUDISimulatorLogWindow.Location = New System.Drawing.Point(24, 80)
        Me.itsUDISimulatorLogWindow.Name = "itsUDISimulatorLogWindow"
        Me.itsUDISimulatorLogWindow.Size = New System.Drawing.Size(754, 409)
        Me.itsUDISimulatorLogWindow.Visible = False
        '
        'itsUDILogbookWindow
        '
        Me.itsUDILogbookWindow.Location = New System.Drawing.Point(24, 80)
        Me.itsUDILogbookWindow.Name = "itsUDILogbookWindow"
        Me.itsUDILogbookWindow.Size = New System.Drawing.Size(754, 409)
        Me.itsUDILogbookWindow.Visible = False
        '
        'DatabaseWindow
        '
        Me.Controls.Add(Me.btnPCSimulations)
        Me.Controls.Add(Me.btnUDISimulations)
        Me.Controls.Add(Me.btnUDILogbook)
        Me.Controls.Add(Me.itsPCSimulatorLogWindow)
        Me.Controls.Add(Me.itsUDISimulatorLogWindow)
        Me.Controls.Add(Me.itsUDILogbookWindow)
        Me.Name = "DatabaseWindow"
        Me.Size = New System.Drawing.Size(802, 513)
        Me.ResumeLayout(False)
    End Sub

#End Region

    ''' <summary>
    ''' The same displayer goes to all three panels, so whichever panel is shown reports to it.
    ''' </summary>
    Public Sub SetItsDiveDisplayer(ByVal dive_displayer As IDiveDisplayer)
        itsPCSimulatorLogWindow.SetItsDiveDisplayer(dive_displayer)
        itsUDISimulatorLogWindow.SetItsDiveDisplayer(dive_displayer)
        itsUDILogbookWindow.SetItsDiveDisplayer(dive_displayer)
    End Sub

    ''' <summary>
    ''' Each panel reloads its lists when it is shown.
    ''' </summary>
    Private Sub ShowLog(ByVal theLog As UserControl)
        ' Hiding all three panels before showing one leaves exactly one visible, even when theLog
        ' is already the panel on screen.
        itsPCSimulatorLogWindow.Hide()
        itsUDISimulatorLogWindow.Hide()
        itsUDILogbookWindow.Hide()
        theLog.Show()
    End Sub

    Private Sub btnPCSimulations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCSimulations.Click
        ShowLog(itsPCSimulatorLogWindow)
    End Sub

    Private Sub btnUDISimulations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUDISimulations.Click
        ShowLog(itsUDISimulatorLogWindow)
    End Sub

    ''' <summary>
    ''' Public: the main window shows the logbook after dives are downloaded from the UDI.
    ''' </summary>
    Public Sub btnUDILogbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUDILogbook.Click
        ShowLog(itsUDILogbookWindow)
    End Sub

End Class
