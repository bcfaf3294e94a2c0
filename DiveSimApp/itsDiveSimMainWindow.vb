' Runs the main form of the dive-simulator application: it hosts four child screens (update UDI,
' manage UDI log, dive database and a simulator shared by PC and UDI simulation) and switches
' between them from a row of image buttons. The field activeWindow records which screen is
' current, and every button handler checks it and the simulator's isDivingInProcess flag before
' acting, so nothing can be switched in the middle of a dive. Connection to the UDI is tracked in
' the shared UDI_Vars.isUDIConnected flag, which TestConnection keeps current from the load
' handler, two timers and the Manage button. Through IDiveDisplayer, other screens call back here
' to load a saved dive or log into the simulator screen and plot it.
Imports DiveSimFilesSystem
Imports System.Windows.Forms.Application
Public Class itsDiveSimMainWindow
    Implements IDiveDisplayer

    Private currentUDIComPort As Integer
    ''' <summary>
    ''' Screen codes used throughout: 0 update UDI, 1 manage UDI log, 2 database, 3 PC simulator, 4
    ''' UDI simulator.
    ''' </summary>
    Private activeWindow As Integer 'Current active window(number)
    ''' <summary>
    ''' Resting image index for the UDI Simulator button: 1 if a UDI was found when the form loaded,
    ''' otherwise 0. In the shown code it is set only in the load handler.
    ''' </summary>
    Private udiBtnImage As Integer 'Use in active window
    ''' <summary>
    ''' Serial numbers already offered an upgrade, so UdiUpgrade prompts at most once per serial;
    ''' the stored value is never read.
    ''' </summary>
    Private m_CheckForUdiUpgrade As Hashtable = New Hashtable

    ''' <summary>
    ''' STAThread is required for Windows Forms; Run shows the project's default instance of this
    ''' form and returns when it closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Run(My.Forms.itsDiveSimMainWindow)
    End Sub

    'Show the DiveSimulator Window when initial.
    Private Sub itsDiveSimMainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)   'create graphic
        Dim dpiX As Single = g.DpiX
        g.Dispose()

        ' The simulator starts in live mode; the dive-display methods turn this flag on only while
        ' they load and plot a file.
        RGBM_PRIDEVIO.isLoadFromFile = False

        ' Child screens get this form as their IDiveDisplayer so they can call the On... methods
        ' below.
        itsManageUDILogWindow.itsDisplayer = Me

        ' The port is set up before TestConnection uses it further down.
        InitialPort()

        UDI_Vars.isUDIConnected = False
        ' DeviceCommunication gets the reset timer, so other code can reach the same timer that
        ' timerResetConnection_Tick handles here.
        DeviceCommunication.theTimerResetConnection = Me.timerResetConnection

        itsDatabaseWindow.SetItsDiveDisplayer(Me)

        ' Screen 3 matches the PC simulation started on the next line, which is the screen the
        ' application opens on.
        activeWindow = 3

        itsDiveSimulatorWindow.Start_PC_Simulation()

        ' The resting UDI Simulator image is chosen from the result of this first connection test.
        TestConnection()
        If UDI_Vars.isUDIConnected = True Then
            Me.udiBtnImage = 1
        Else
            Me.udiBtnImage = 0
        End If
        btnUDISimulator.Image = imagesUDISimBtn.Images(udiBtnImage)

    End Sub

    ''' <summary>
    ''' Hides all four child screens and shows theWindow at a fixed position, 88 pixels from the top
    ''' of the form.
    ''' </summary>
    Private Sub ShowWindow(ByVal theWindow As UserControl)
        'hide all window and show theWindow.
        If itsDiveSimulatorWindow.Visible = True Then
            ' The simulator's state is saved before it is hidden, so leaving that screen keeps its
            ' settings.
            itsDiveSimulatorWindow.Save()
        End If

        itsUpdateYourUDIWindow.Hide()
        itsManageUDILogWindow.Hide()
        itsDatabaseWindow.Hide()
        itsDiveSimulatorWindow.Hide()

        theWindow.Left = 0
        theWindow.Top = 88
        theWindow.Show()
    End Sub

    'Click the button of "Update Your UDI", handle when mouse enter.
    Private Sub btnUpdateYourUDI_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateYourUDI.MouseEnter
        'The mouse is activity on the button when it's inactive.
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 0 Then
            '0 is update udi window.
            btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(1)
        End If
    End Sub

    'Handle when mouse left.
    Private Sub btnUpdateYourUDI_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateYourUDI.MouseLeave
        'The mouse is left on the button when it's inactive.
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 0 Then
            btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
        End If
    End Sub

    'Handle when mouse click(show the update udi window).
    Private Sub btnUpdateYourUDI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateYourUDI.Click
        ' In UDI simulator mode, leaving for another screen first sends the header and normal-mode
        ' commands so the device leaves simulation. This is sent even when the guard below then
        ' stops the switch.
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            OpenPort()
            SendChar_FT(HeaderCmd)
            SendChar_FT(Enter_Normal_Mode_cmd)
            ClosePort()
        End If

        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 0 Then
            'Active the window when the mouse clickes.
            activeWindow = 0

            'change the mouse to click sytle.
            btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(2)
            ' Button image indexes: 0 resting, 1 hover, 2 active; the UDI button uses udiBtnImage
            ' at rest and 3 when active.
            btnManageUDI.Image = imagesManageUDIBtn.Images(0)
            btnDatabase.Image = imagesDatabaseBtn.Images(0)
            btnPCSimulator.Image = imagesPCSimBtn.Images(0)
            btnUDISimulator.Image = imagesUDISimBtn.Images(Me.udiBtnImage)

            'Show the window.
            ShowWindow(itsUpdateYourUDIWindow)
        End If
    End Sub

    'Click the button of "Manage your UDI" , handle when the mouse enter.
    Private Sub btnManageUDI_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageUDI.MouseEnter
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 1 Then
            '1 is manageudi window.
            btnManageUDI.Image = imagesManageUDIBtn.Images(1)
        End If
    End Sub

    'handle when the mouse left.
    Private Sub btnManageUDI_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageUDI.MouseLeave
        'The mouse is left on the button when is inactive.
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 1 Then
            btnManageUDI.Image = imagesManageUDIBtn.Images(0)
        End If
    End Sub

    'Click the button of "Manage your UDI", activate the window of manage udi log, handle when the mouse clicks.
    Private Sub btnManageUDI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManageUDI.Click
        Dim udiOrBoat As String

        ' The serial label tells a boat unit apart from a UDI: a first character of "b" or "B"
        ' blocks log management, for example "B17" and "b17" are both refused.
        udiOrBoat = lblUdiSn.Text

        If Char.IsLetter(udiOrBoat, 0) = True Then
            If (LCase(Microsoft.VisualBasic.Left(udiOrBoat, 1))) = "b" Then
              MessageBox.Show("Cannot Manage Log of the Boat Unit")
              Exit Sub
            End If
        End If

        ' As in the update handler, the normal-mode commands go out before the screen guard is
        ' checked.
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            OpenPort()
            SendChar_FT(HeaderCmd)
            SendChar_FT(Enter_Normal_Mode_cmd)
            ClosePort()
        End If

        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 1 Then
            ' The connection is tested again here; if it is down the user sees a notice dialog,
            ' and the check after it decides whether the screen opens.
            TestConnection()
            If UDI_Vars.isUDIConnected = False Then
                Dim noticeUDINotConnected As UDIConnectedNotice = New UDIConnectedNotice
                noticeUDINotConnected.ShowDialog()

            End If

            ' The flag is read again after the dialog closes, so the log screen opens only if the
            ' UDI counts as connected at that point.
            If UDI_Vars.isUDIConnected = True Then
                'Active the window when the mouse clicks.

                activeWindow = 1
                'change the button to click style.
                btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
                btnManageUDI.Image = imagesManageUDIBtn.Images(2)
                btnDatabase.Image = imagesDatabaseBtn.Images(0)
                btnPCSimulator.Image = imagesPCSimBtn.Images(0)
                btnUDISimulator.Image = imagesUDISimBtn.Images(Me.udiBtnImage)

                'Show the windows.
                ShowWindow(itsManageUDILogWindow)

            End If
        End If
    End Sub

    'Handle the mouse enter for the button of "Dive Database".
    Private Sub btnDatabase_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatabase.MouseEnter
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 2 Then
            '2 is database window
            btnDatabase.Image = imagesDatabaseBtn.Images(1)
        End If
    End Sub

    'This is for the button of "Dive database" when the mouse left.
    Private Sub btnDatabase_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatabase.MouseLeave
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 2 Then
            btnDatabase.Image = imagesDatabaseBtn.Images(0)
        End If
    End Sub

    'Click the "Dive database" button and show the window of dive database.
    Private Sub btnDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDatabase.Click
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 2 Then
            activeWindow = 2

            btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
            btnManageUDI.Image = imagesManageUDIBtn.Images(0)
            btnDatabase.Image = imagesDatabaseBtn.Images(2)
            btnPCSimulator.Image = imagesPCSimBtn.Images(0)
            btnUDISimulator.Image = imagesUDISimBtn.Images(Me.udiBtnImage)

            ' Unlike the two handlers above, the normal-mode commands are sent only once the
            ' switch to the database has been accepted.
            If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
                OpenPort()
                SendChar_FT(HeaderCmd)
                SendChar_FT(Enter_Normal_Mode_cmd)

                ClosePort()
            End If

            ShowWindow(itsDatabaseWindow)

        End If
    End Sub

    'Button leave and enter.
    Private Sub btnPCSimulator_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCSimulator.MouseEnter
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 3 Then
            '3 is pcsimulator window 
            btnPCSimulator.Image = imagesPCSimBtn.Images(1)
        End If
    End Sub

    'Button leave and eneter.
    Private Sub btnPCSimulator_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCSimulator.MouseLeave
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso Not activeWindow = 3 Then
            btnPCSimulator.Image = imagesPCSimBtn.Images(0)
        End If
    End Sub

    'Button click and show the window.
    Private Sub btnPCSimulator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPCSimulator.Click

        'Reset Buhlmann and RGBM unit status.
        UDI_Vars.Gauge_Mode_State = False
        ' PC simulation sets the EAN scroll bar's maximum to 99; the UDI simulator button sets it
        ' to 100.
        Me.itsDiveSimulatorWindow.sclEAN.Maximum = 99
        UDI_Vars.Fatal_Error_flag = 0

        ' There is no activeWindow check here, so clicking while the PC simulator is already
        ' current still resets the buttons and restarts the PC simulation.
        If itsDiveSimulatorWindow.isDivingInProcess = False Then
            activeWindow = 3

            btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
            btnManageUDI.Image = imagesManageUDIBtn.Images(0)
            btnDatabase.Image = imagesDatabaseBtn.Images(0)
            btnPCSimulator.Image = imagesPCSimBtn.Images(2)
            btnUDISimulator.Image = imagesUDISimBtn.Images(udiBtnImage)

            ShowWindow(itsDiveSimulatorWindow)
            itsDiveSimulatorWindow.Start_PC_Simulation()
        End If

    End Sub

    'Handle when the mouse enter on the button of "UDI Simulator"
    Private Sub btnUDISimulator_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUDISimulator.MouseEnter
        ' The hover image appears only when a UDI is connected; otherwise the button keeps its
        ' resting image.
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso UDI_Vars.isUDIConnected = True AndAlso activeWindow <> 4 Then
            '4 is udisimulator window
            btnUDISimulator.Image = imagesUDISimBtn.Images(2)
        End If
    End Sub

    'This is for the button "UDI Simulator" when mouse left.
    Private Sub btnUDISimulator_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUDISimulator.MouseLeave
        If itsDiveSimulatorWindow.isDivingInProcess = False AndAlso UDI_Vars.isUDIConnected = True AndAlso activeWindow <> 4 Then
            btnUDISimulator.Image = imagesUDISimBtn.Images(Me.udiBtnImage)
        End If
    End Sub

    'Handle when the mouse clicks on the button of "UDI Simulator".
    Private Sub btnUDISimulator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUDISimulator.Click
        Dim udiOrBoat As String

        'Reset Buhlmann and RGBM unit status.
        UDI_Vars.Gauge_Mode_State = False
        itsDiveSimulatorWindow.sclEAN.Maximum = 100

        udiOrBoat = lblUdiSn.Text

        ' This check is case-sensitive, unlike the Manage button's: "B17" is refused here, but
        ' "b17" passes.
        If udiOrBoat.StartsWith("B") Then
            MessageBox.Show("Cannot perform simulation on the Boat Unit")
            Exit Sub
        End If

        If itsDiveSimulatorWindow.isDivingInProcess = False Then
            'Make sure that the UDI is connected.
            If UDI_Vars.isUDIConnected = False Then
                MessageBox.Show("UDI is not connected")
            Else
                ' Clicking the active UDI simulator again does nothing, so the running simulation
                ' is not restarted.
                If Not activeWindow = 4 Then
                    activeWindow = 4

                    btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
                    btnManageUDI.Image = imagesManageUDIBtn.Images(0)
                    btnDatabase.Image = imagesDatabaseBtn.Images(0)
                    btnPCSimulator.Image = imagesPCSimBtn.Images(0)
                    btnUDISimulator.Image = imagesUDISimBtn.Images(3)

                    ShowWindow(itsDiveSimulatorWindow)
                    itsDiveSimulatorWindow.Start_UDI_Simulation()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls for a UDI only while none is connected; once one is found, timerResetConnection
    ''' handles the re-checks.
    ''' </summary>
    Private Sub timeCheckUDIConnection_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeCheckUDIConnection.Tick
        If UDI_Vars.isUDIConnected = False Then
            TestConnection()
        End If
    End Sub

    'This is about the connection between the PC and the UDI.
    Private Function TestConnection() As Boolean
        ' The test is skipped while the port is open for other traffic; in that case nothing is
        ' updated and the function returns False, the Boolean default.
        If Not isPortOpened Then
            ' A UDI already known only needs the IsTheDevice check; otherwise TryToConnectToUDI
            ' runs the full connect, which also reads the serial number.
            If UDI_Vars.isUDIConnected = True Then
                UDI_Vars.isUDIConnected = DeviceCommunication.IsTheDevice()
            Else
                UDI_Vars.isUDIConnected = TryToConnectToUDI()
            End If

            ' Both update subscreens get the new state so they can react to the connection.
            Me.itsUpdateYourUDIWindow.itsUpdateMessagesWindow.SetUDIConnected(UDI_Vars.isUDIConnected)
            Me.itsUpdateYourUDIWindow.itsUpdateUsersWindow.SetUDIConnected(UDI_Vars.isUDIConnected)

            If UDI_Vars.isUDIConnected = True Then
                'RIGHT NOW UDI IS CONNECTED
                Me.pictureUDIConnectionStatus.Image = imagesUDIConnectionStatus.Images(1)
                ' Each test that finds a UDI restarts the reset timer, whose tick stops it and
                ' tests again. The result is a repeating check for as long as the UDI stays
                ' connected.
                Me.timerResetConnection.Start()

                TestConnection = True
            Else
                'RIGHT NOW UDI IS NOT CONNECTED
                Me.pictureUDIConnectionStatus.Image = imagesUDIConnectionStatus.Images(0)
                TestConnection = False
            End If

            ' The serial label shows only while connected, but it keeps its last text, which the
            ' boat-unit checks read.
            Me.lblUdiSn.Visible = UDI_Vars.isUDIConnected
        End If
    End Function

    ''' <summary>
    ''' Checks for the device and, if it answers, reads its serial number and hands it to the label,
    ''' the simulator screen and the log screen. Returns whether the device answered.
    ''' </summary>
    Private Function TryToConnectToUDI() As Boolean

        Dim CheckForUDI As Boolean

        ' The USB/COM layer is set up before the device is queried.
        Call SeeIfUsbComInitialized()

        CheckForUDI = DeviceCommunication.IsTheDevice()

        If CheckForUDI Then
            Dim lastSN As String
            lastSN = Read_SN()
            lblUdiSn.Text = lastSN
            itsDiveSimulatorWindow.SetUDISN(lastSN)
            itsManageUDILogWindow.SetUDISN(lastSN)
        End If

        Return CheckForUDI

    End Function

    ''' <summary>
    ''' Looks for a UDI firmware file and, if one is found, shows ProgrammerForm modally with that
    ''' file. greaterOrEqual is passed through to Program.FindUdiFile.
    ''' </summary>
    Private Sub UdiUpgrade(ByVal sn As String, ByVal greaterOrEqual As Boolean)

        ' A serial that was seen before ends the call early; a Nothing serial skips this check and
        ' is not recorded, so such calls can prompt every time.
        If (Not IsNothing(sn)) Then
            If (m_CheckForUdiUpgrade.ContainsKey(sn)) Then
                'Already checked
                Exit Sub
            End If
            m_CheckForUdiUpgrade.Add(sn, 1)
        End If

        Dim udi As String
        ' When a file name comes back non-empty, the programmer dialog is shown with that file and
        ' this form.
        udi = Program.FindUdiFile(greaterOrEqual)
        If (udi <> String.Empty) Then

            Dim programmer As ProgrammerForm = New ProgrammerForm() With {.m_udiFileName = udi, .m_DiveSimMainWindow = Me}

            ' ShowDialog blocks until the programmer closes; the form is then disposed, because
            ' modal forms are not disposed when they close.
            programmer.ShowDialog(Me)

            programmer.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Stopping first keeps the timer from ticking again during the test; TestConnection starts it
    ''' again if the UDI is still there.
    ''' </summary>
    Private Sub timerResetConnection_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerResetConnection.Tick
        Me.timerResetConnection.Stop()
        Me.TestConnection()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim theAbout As AboutDlg = New AboutDlg
        theAbout.ShowDialog()

        ' The About dialog can ask for an upgrade; it is passed no serial, so the once-per-serial
        ' check does not apply.
        If (theAbout.m_doUpgrade) Then
            UdiUpgrade(Nothing, True)
        End If
    End Sub

    Private Sub itsDiveSimulatorWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itsDiveSimulatorWindow.Load

    End Sub

    ''' <summary>
    ''' Loads a saved PC simulation into the simulator screen and plots it, marking the PC simulator
    ''' as the active screen.
    ''' </summary>
    Public Sub OnPCSimulationDiveDisplay(ByVal dive As String, ByVal dive_file As String) Implements IDiveDisplayer.OnPCSimulationDiveDisplay
        ShowWindow(itsDiveSimulatorWindow)

        activeWindow = 3

        btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
        btnManageUDI.Image = imagesManageUDIBtn.Images(0)
        btnDatabase.Image = imagesDatabaseBtn.Images(0)
        btnPCSimulator.Image = imagesPCSimBtn.Images(2)
        btnUDISimulator.Image = imagesUDISimBtn.Images(0)
        itsDiveSimulatorWindow.Refresh()

        ' The simulator's timer is stopped so it does not advance the screen while a stored dive
        ' is shown.
        itsDiveSimulatorWindow.tmrTime.Enabled = False

        ' isLoadFromFile is True only while the file is parsed and plotted, and set back to False
        ' right after, so live simulation is unaffected.
        RGBM_PRIDEVIO.isLoadFromFile = True
        Dim pc_data As String = DiveSimFilesSystem.FilesManager.LoadPCSimulation(dive, dive_file)

        PRIDEVIO_Database.Load_From_Stream_PC(pc_data)

        RGBM_PRIDEVIO.Plot_Log_Dive_PC(Me.itsDiveSimulatorWindow)
        RGBM_PRIDEVIO.isLoadFromFile = False

        itsDiveSimulatorWindow.ShowCursor()
        ' The cursor is placed at the depth of the log entry that Log_Dive_Pointer points to after
        ' loading.
        itsDiveSimulatorWindow.MoveCursor(UDI_Vars.Log_Depth(UDI_Vars.Log_Dive_Pointer))

        itsDiveSimulatorWindow.EnableDiveConfig(False)

        ' Setting the track bar to 0 and calling its handler directly makes sure the screen is
        ' synchronised even if the value was already 0 and no change event fires.
        itsDiveSimulatorWindow.trackCursor.Value = 0
        itsDiveSimulatorWindow.trackCursor_ValueChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Same steps as OnPCSimulationDiveDisplay, but the data comes from
    ''' FilesManager.LoadUDISimulation; it is still parsed and plotted with the PC routines.
    ''' </summary>
    Public Sub OnUDISimulationDiveDisplay(ByVal dive As String, ByVal dive_file As String) Implements IDiveDisplayer.OnUDISimulationDiveDisplay
        ShowWindow(itsDiveSimulatorWindow)

        activeWindow = 3

        btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
        btnManageUDI.Image = imagesManageUDIBtn.Images(0)
        btnDatabase.Image = imagesDatabaseBtn.Images(0)
        btnPCSimulator.Image = imagesPCSimBtn.Images(2)
        btnUDISimulator.Image = imagesUDISimBtn.Images(0)

        itsDiveSimulatorWindow.EnableDiveConfig(False)

        itsDiveSimulatorWindow.Refresh()

        RGBM_PRIDEVIO.isLoadFromFile = True
        Dim pc_data As String = DiveSimFilesSystem.FilesManager.LoadUDISimulation(dive, dive_file)

        PRIDEVIO_Database.Load_From_Stream_PC(pc_data)

        RGBM_PRIDEVIO.Plot_Log_Dive_PC(Me.itsDiveSimulatorWindow)
        RGBM_PRIDEVIO.isLoadFromFile = False

        itsDiveSimulatorWindow.ShowCursor()
        itsDiveSimulatorWindow.MoveCursor(UDI_Vars.Log_Depth(UDI_Vars.Log_Dive_Pointer))

        itsDiveSimulatorWindow.tmrTime.Enabled = False
        itsDiveSimulatorWindow.EnableDiveConfig(False)

        itsDiveSimulatorWindow.trackCursor.Value = 0
        itsDiveSimulatorWindow.trackCursor_ValueChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shows a dive read from a UDI's log, chosen by serial and file name; this uses the UDI parser
    ''' and plotter instead of the PC ones.
    ''' </summary>
    Public Sub OnUDILogDiveDisplay(ByVal udi_sn As String, ByVal dive_file As String) Implements IDiveDisplayer.OnUDILogDiveDisplay
        ShowWindow(itsDiveSimulatorWindow)

        activeWindow = 3

        btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
        btnManageUDI.Image = imagesManageUDIBtn.Images(0)
        btnDatabase.Image = imagesDatabaseBtn.Images(0)
        btnPCSimulator.Image = imagesPCSimBtn.Images(2)
        btnUDISimulator.Image = imagesUDISimBtn.Images(0)

        itsDiveSimulatorWindow.EnableDiveConfig(False)

        itsDiveSimulatorWindow.Refresh()

        RGBM_PRIDEVIO.isLoadFromFile = True

        Dim pc_data As String = DiveSimFilesSystem.FilesManager.LoadUDILog(udi_sn, dive_file)

        PRIDEVIO_Database.Load_From_Stream_UDI(pc_data)

        RGBM_PRIDEVIO.Plot_Log_Dive_UDI(Me.itsDiveSimulatorWindow)
        RGBM_PRIDEVIO.isLoadFromFile = False

        itsDiveSimulatorWindow.ShowCursor()
        itsDiveSimulatorWindow.MoveCursor(UDI_Vars.Log_Depth(UDI_Vars.Log_Dive_Pointer))

        itsDiveSimulatorWindow.tmrTime.Enabled = False
        itsDiveSimulatorWindow.EnableDiveConfig(False)

        itsDiveSimulatorWindow.trackCursor.Value = 0
        itsDiveSimulatorWindow.trackCursor_ValueChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shows the database screen's UDI Logbook and makes it the active screen.
    ''' </summary>
    Public Sub OnDatabaseUDILog() Implements IDiveDisplayer.OnDatabaseUDILog
        ' The screen is shown first; the logbook handler is then called as if its button had been
        ' clicked, so the database opens on the UDI logbook.
        ShowWindow(itsDatabaseWindow)
        activeWindow = 2

        itsDatabaseWindow.btnUDILogbook_Click(Me, Nothing)

        btnUpdateYourUDI.Image = imagesUpdateUDIBtn.Images(0)
        btnManageUDI.Image = imagesManageUDIBtn.Images(0)
        btnDatabase.Image = imagesDatabaseBtn.Images(2)
        btnPCSimulator.Image = imagesPCSimBtn.Images(0)
        btnUDISimulator.Image = imagesUDISimBtn.Images(udiBtnImage)
    End Sub

    ''' <summary>
    ''' Required by IDiveDisplayer; it does nothing on this form.
    ''' </summary>
    Public Sub TextBox1_update(ByVal x As Integer) Implements IDiveDisplayer.TextBox1_update

    End Sub
End Class
