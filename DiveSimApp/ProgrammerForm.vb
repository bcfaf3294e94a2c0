Partial Public Class ProgrammerForm

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads the firmware version and tooltip
    ''' from this path.
    ''' </summary>
    Public m_udiFileName As String
    ''' <summary>
    ''' If this is left Nothing, the connection timers are not paused during programming.
    ''' </summary>
    Public m_DiveSimMainWindow As itsDiveSimMainWindow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub ProgrammerForm_Load(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SoftVer As String

        ' Read Serial number
        TextBoxSerialNumber.Text = Read_SN_Programmer()

        ' Read and display Software Version
        SoftVer = Read_Software_Ver()
        SoftVer = SoftVer.TrimEnd

        TextBoxCurrSoftwareVersion.Text = SoftVer

        '
        ' Read and display the software version of the new firmware
        '
        SoftVer = Program.UdiFile_SoftwareVersion(m_udiFileName)
        SoftVer = SoftVer.TrimEnd
        TextBoxNewSoftwareVersion.Text = SoftVer
        ' The tooltip displays the file path of the new firmware
        ToolTip1.SetToolTip(TextBoxNewSoftwareVersion, m_udiFileName)

    End Sub


    Private Sub ButtonYes_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles ButtonYes.Click
        Dim NewSoftwareVersion As String
        Dim msg As String

        Me.Cursor = Cursors.WaitCursor
        ' Disabling No also blocks Escape, since it is the form's CancelButton, so the dialog
        ' cannot close mid-download.
        ButtonYes.Enabled = False
        ButtonNo.Enabled = False

        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1

        Try
            '
            ' Abort checking connection and handling of reset connection in 
            ' the DiveSimAPP form during the download of a new UDI software,
            ' otherwise it may disrupt the download.
            '
            Debug.Assert(IsNothing(m_DiveSimMainWindow) = False)
            ' Debug.Assert only fires in debug builds, so this check is what protects release
            ' builds.
            If IsNothing(m_DiveSimMainWindow) = False Then
                m_DiveSimMainWindow.timerResetConnection.Enabled = False
                ' Abort the connection check timer
                m_DiveSimMainWindow.timeCheckUDIConnection.Enabled = False
            End If

            '
            ' Start the Software Updater Program 
            ' 
            NewSoftwareVersion = Program.StartProgram(m_udiFileName, Me)
            msg = "Software version " & NewSoftwareVersion & " was successfully installed" & _
            vbCrLf & "You may disconnect the UDI and start using it with the new software"

            ' Inform user that loading the software was a success
            MessageBox.Show(Me, msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Report to user that software loading failed
            Me.Cursor = Cursors.Default    ' Set cursor to default
            isUDIConnected = False
            ClosePort()
            isPortInitialized = False
            msg = "The communication between the UDI and the PC was failed." & vbCrLf & _
                "Please make sure it is properly connected and" & vbCrLf & _
                "Start the updating process."
            MessageBox.Show(Me, msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' Error or not, we must return to operational mode
            Me.Cursor = Cursors.Default    ' Set cursor to default
            ' The port is closed and the flags cleared on success too, so the main window's timers
            ' restart from a disconnected state.
            isUDIConnected = False
            ClosePort()
            isPortInitialized = False
            '
            ' Restart the timer of DiveSimMainWindow
            '
            If IsNothing(m_DiveSimMainWindow) = False Then
                m_DiveSimMainWindow.timeCheckUDIConnection.Enabled = True
                m_DiveSimMainWindow.timerResetConnection.Enabled = True
            End If

            ' The dialog closes after both success and failure; retrying means opening it again.
            Me.Close()
        End Try
    End Sub

    Public Sub ProgressBar_Maximum(ByVal maximum As Integer)
        ProgressBar1.Maximum = maximum
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1
    End Sub

    Public Sub ProgressBar_PerformStep()
        Try
            ' Errors are traced and swallowed so that a progress bar failure cannot abort the
            ' firmware download.
            ProgressBar1.PerformStep()
        Catch ex As Exception
            Trace.WriteLine(String.Format("ProgrammerForm.ProgressBar_PerformStep: {0}", ex.ToString))
        End Try
    End Sub
End Class
