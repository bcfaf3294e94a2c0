' Drives a dive-computer simulator window in three modes selected through UDI_Vars.Mode. The PC
' mode integrates depth from a user-set vertical speed on every tmrTime tick, the device mode
' polls a connected unit and mirrors its readings, and the log mode replays stored samples under a
' track-bar cursor. Each mode fills the shared UDI_Vars Global_* fields, and UpdateUdiDisplay then
' picks one of the unit's screens from Dive_state, the stop flags and No_Deco_state. A Start_*
' method must run first so that Mode, the timer interval and the graph scale are set. A dive
' becomes a LogHeaderFile through StartNextDivePC or StartNextDiveUDI, collects depth points while
' it lasts, is closed by a Finish method, and stays in itsDivesList until it is saved or
' discarded.
Imports DiveSimFilesSystem

Public Class DiveSimulatorWindow

    ''' <summary>
    ''' True between a StartNextDive* call and the matching Finish* call. It is changed only through
    ''' SetDivingState, so the diving picture and this flag stay in step. Max depth tracking and the
    ''' depth labels depend on it.
    ''' </summary>
    Public isDivingInProcess As Boolean
    ''' <summary>
    ''' The header of the dive in progress. It is replaced at each dive start, and depth points are
    ''' appended to it once per sampled minute (PC) or once per poll (device).
    ''' </summary>
    Public itsCurrentLogHeaderFile As DiveSimFilesSystem.LogHeaderFile
    ''' <summary>
    ''' Dives recorded since the last save or discard. btnSave_Click writes them in list order, and
    ''' Dive_Counter for a new dive is its count plus one.
    ''' </summary>
    Public itsDivesList As ArrayList

    Public frmMoreInf As UDIMoreInfo
    Private udiSerialNumber As String

    Public isUnitsInFeets As Boolean

    ''' <summary>
    ''' Counts tmrPcSit ticks as the PC surface-interval clock. It is zeroed by Start_PC_Simulation
    ''' and FinishCurrentDivePC, and that timer stops when a PC dive starts.
    ''' </summary>
    Public pcSit As Integer = 0

    Dim itsSlowForm As SlowForm
    Dim itsStopExplainForm As StopExplainForm
    Dim itsServiceRGBM As Service_RGBM
    Dim itsServiceLastDiveParams As Service_LastDiveParams
    Dim itsServiceDiveParams As Service_DiveParams

    ''' <summary>
    ''' Shared loop index and tissue percentage, reused by several methods. Because v is Int16, a
    ''' fractional saturation is rounded to a whole percent when it is assigned.
    ''' </summary>
    Dim i, v As Int16
    ''' <summary>
    ''' Simulated depth, negative below the surface and clamped to at most 0. UDI_Vars.d holds the
    ''' same value with a positive sign.
    ''' </summary>
    Dim curDepth As Double
    ''' <summary>
    ''' Simulated seconds spent in a dive. It grows only on ticks where Dive_state is 1 and the
    ''' simulation is not paused, and it is reset by Start_PC_Simulation.
    ''' </summary>
    Public curTime As Int16

    ''' <summary>
    ''' Vertical speed set by the Up, Down and Level buttons, limited to -15..15 per simulated
    ''' minute. Negative values descend, because cmdDown subtracts from it.
    ''' </summary>
    Public dFactor As Double

    Dim inWater As Boolean
    ''' <summary>
    ''' When True, runPcSimulator skips the depth and decompression step but still keeps the clock
    ''' and displays running. Stops set it on their own, and cmdStopPlay clears it.
    ''' </summary>
    Dim pause As Boolean

    Public beeped As Boolean

    ''' <summary>
    ''' Counts graph refreshes in runPcSimulator and wraps back to 0 at 1200.
    ''' </summary>
    Dim records As Int16

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the helper forms and service windows once for the life of this window, and starts in
    ''' metric units with no dive in progress.
    ''' </summary>
    Private Sub DiveSimulatorWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isUnitsInFeets = False
        isDivingInProcess = False
        itsDivesList = New ArrayList
        frmMoreInf = New UDIMoreInfo
        itsSlowForm = New SlowForm
        itsStopExplainForm = New StopExplainForm
        itsServiceRGBM = New Service_RGBM()
        itsServiceLastDiveParams = New Service_LastDiveParams()
        itsServiceDiveParams = New Service_DiveParams()
        itsUdiControl.SetDiveSpeed(0, UDI_Vars.Mode)
    End Sub

    ''' <summary>
    ''' One PC-simulation step per tmrTime tick, where a tick counts as one simulated second. While
    ''' not paused it moves the depth, runs the model through EXE_Next_Sample and raises stops and
    ''' alarms. It then always refreshes the Global_* display fields, the graphs every 20 in-dive
    ''' ticks, and the unit display.
    ''' </summary>
    Private Sub runPcSimulator()
        ' Second_cnt and Minutes_cnt advance even while paused, so this clock runs on wall ticks
        ' rather than dive time.
        UDI_Vars.Second_cnt = UDI_Vars.Second_cnt + 1
        If UDI_Vars.Second_cnt > 59 Then
            UDI_Vars.Second_cnt = 0
            UDI_Vars.Minutes_cnt = UDI_Vars.Minutes_cnt + 1
        End If
        If pause = False Then

            ' Rising edge of Dive_state: the tick where the state turns 1 while last tick's copy
            ' is still 0. It runs Init_Simulator and locks the configuration once per dive.
            If UDI_Vars.Dive_state = 1 And UDI_Vars.Dive_state_del = 0 Then
                'Read cmdConfig settings
                Init_Simulator(Me)
                'block config elements
                Me.EnableDiveConfig(False)
                Sounds.SoundCaution()

            End If
            ' Must be stored after the edge test above, so the next tick sees this tick's state as
            ' its previous one.
            UDI_Vars.Dive_state_del = UDI_Vars.Dive_state

            If UDI_Vars.Dive_state = 1 Then
                curTime = curTime + 1
            End If
            ' Each tick counts as one simulated second (Second_cnt carries into Minutes_cnt after
            ' 59), so dFactor is a vertical speed per simulated minute. For example, dFactor = -10
            ' adds -0.167 per tick and descends 10 m in 60 ticks. curDepth is negative below the
            ' surface, and the clamp keeps it from rising above 0.
            curDepth += dFactor / 60
            If curDepth > 0 Then curDepth = 0
            ' d_prev keeps the last tick's positive depth before d takes the new one.
            ' EXE_Next_Sample runs right after and reads both.
            UDI_Vars.d_prev = UDI_Vars.d
            UDI_Vars.d = -curDepth

            EXE_Next_Sample(Me, False)
            'computing asscent speed 
            UDI_Vars.Ascent = Int(UDI_Vars.Ascent * 60 + 0.5)

            ' The line above turns the model's per-tick ascent into a per-minute figure rounded
            ' half up, e.g. 0.15 gives Int(9.5) = 9. Descent comes out negative and is clamped to
            ' 0, so only ascent is shown.
            If UDI_Vars.Ascent < 0 Then UDI_Vars.Ascent = 0

            'No_Deco indications
            If Int(UDI_Vars.no_deco_time) = 0 And (UDI_Vars.Total_Deco_T_text <> 0) Then
                UDI_Vars.No_Deco_state = 0 'change normal indication to No_Deco indication but without decompression time history
            Else
                UDI_Vars.No_Deco_state = 1 'change No_dec indication to normal indication
            End If

            ' No_Deco_state_del holds last tick's value and is saved near the end of this method.
            ' The beep fires only on the 1-to-0 change, not on every tick in deco.
            If UDI_Vars.No_Deco_state_del = 1 And UDI_Vars.No_Deco_state = 0 Then Sounds.SoundCaution() 'When exit from No_Deco_state to Deco_State beep sound exit

            'UDI bug - change deco stop indication to normal indication
            If UDI_Vars.Deco_stop_flag = 0 And (UDI_Vars.Deco_stop_flag_del = 1) Then
                ' Falling edge of Deco_stop_flag, i.e. the deco stop has just cleared.
                Sounds.SoundCaution()
            End If

            ' If PPO2 more then pre-set value display fatal error cross
            If UDI_Vars.PPO2_Violation_cnt > 60 Then
                ' The check comes before this tick's increment, so the error latches on the 62nd
                ' consecutive tick deeper than O2_Max_depth: the count reaches 61 on tick 61 and
                ' exceeds 60 on tick 62. This method only sets the two states and never clears
                ' them.
                UDI_Vars.Fatal_Error_State = True 'if fatal error arrived at the number active arrow then make cross on the depth field
                UDI_Vars.PPO2_Error_State = True 'if fatal error arrived at the number active arrow then make cross on the depth field
            End If
            'if depth greater then pre-set PPO2 depth then increment PPO2_Violation counter
            If UDI_Vars.d > UDI_Vars.O2_Max_depth Then
                ' Arrow 2 while deeper than the gas limit. Any tick back within the limit resets
                ' the violation count, so only an unbroken run of ticks latches the error.
                UDI_Vars.Arrows_state = 2
                UDI_Vars.PPO2_Violation_cnt = UDI_Vars.PPO2_Violation_cnt + 1
            Else
                UDI_Vars.Arrows_state = 0
                UDI_Vars.PPO2_Violation_cnt = 0
            End If
            ' While a deco stop is owed, the arrows and the ceiling counter below override the
            ' PPO2 arrow set just above.
            If UDI_Vars.Deco_stop_flag = 1 Then
                ' Arrows indications
                UDI_Vars.Deco_Stop_state = 1
                UDI_Vars.Arrows_state = 1 'straight arrow
                ' Only on the first tick of the stop: the simulation pauses itself and shows the
                ' paused button image until the user presses play.
                If UDI_Vars.Deco_stop_flag_del = 0 Then
                    Sounds.SoundCaution()
                    pause = True
                    cmdStopPlay.Image = imagesBtnPause.Images(1)
                End If
                ' If fatal error arrived at the number active arrow then make cross on the depth field
                If UDI_Vars.Fatal_Error_cnt > 60 Then
                    ' Same latching rule as the PPO2 error: more than 60 consecutive ticks
                    ' shallower than the ceiling.
                    UDI_Vars.Fatal_Error_State = True
                End If
                'if depth less then deco ceiling increment Fatal_Error counter
                If UDI_Vars.d < UDI_Vars.Ceiling_Depth_text Then
                    UDI_Vars.Arrows_state = 2
                    ' Shallower than the ceiling: up arrow and one more tick toward the fatal
                    ' error. Going back to the ceiling or deeper resets the count.
                    UDI_Vars.Fatal_Error_cnt = UDI_Vars.Fatal_Error_cnt + 1
                Else
                    UDI_Vars.Fatal_Error_cnt = 0
                End If
                'if depth greater then 3 feets below decompression ceiling
                If UDI_Vars.d > (UDI_Vars.Ceiling_Depth_text + 3) Then
                    UDI_Vars.Arrows_state = 3
                End If
            Else
                UDI_Vars.Deco_Stop_state = 0
            End If

            ' simulate recommended stop
            If UDI_Vars.Recommended_Stop_state = 1 Then ' if recommended stop - display stop layout
                If UDI_Vars.Recommended_Stop_state_del <> 1 Then ' if first minute of stop after diving - make sound and display stop layout
                    Sounds.SoundCaution()
                    ' Only the whole-number part 3 counts as a safety stop, so 3.4 gives a safety
                    ' stop and 6 gives a deep stop. Both kinds pause the simulation on their first
                    ' tick.
                    If Int(UDI_Vars.Recommended_stop) = 3 Then
                        UDI_Vars.Safety_Stop_state = 1 ' safe stop active
                        cmdStopPlay.Image = imagesBtnPause.Images(1) ' trigger stop sign 
                        ShowStopExplain(True, "Safety stop starts!!!")
                    Else
                        UDI_Vars.Deep_Stop_state = 1 ' deep stop active
                        cmdStopPlay.Image = imagesBtnPause.Images(1) ' trigger stop sign 
                        ShowStopExplain(True, "Deep stop starts!!!")
                    End If
                    pause = True
                End If
                ' Straight arrow inside the band from the stop depth to 3 below it. With a stop at
                ' 3, d = 2.5 gives the up arrow and d = 7 gives the down arrow.
                UDI_Vars.Arrows_state = 1 ' straight arrow
                If UDI_Vars.d < UDI_Vars.Recommended_stop Then
                    UDI_Vars.Arrows_state = 2 ' up arrow
                End If
                If UDI_Vars.d > (UDI_Vars.Recommended_stop + 3) Then
                    UDI_Vars.Arrows_state = 3 ' down arrow
                End If
            Else
                ' Leaving the recommended stop clears both stop kinds together.
                UDI_Vars.Safety_Stop_state = 0 ' no stop
                UDI_Vars.Deep_Stop_state = 0 ' no stop
            End If ' simulate recommended stop
            If UDI_Vars.Recommended_Stop_state <> 1 And UDI_Vars.Recommended_Stop_state_del = 1 Then 'when stop had finished - succes chime is needed
                Sounds.SoundCaution()
            End If

        End If
        UDI_Vars.Deco_stop_flag_del = UDI_Vars.Deco_stop_flag 'correcting warning - saving old parameters to detect front
        UDI_Vars.Recommended_Stop_state_del = UDI_Vars.Recommended_Stop_state 'correcting warning - saving old parameters to detect front
        UDI_Vars.No_Deco_state_del = UDI_Vars.No_Deco_state 'correcting warning - saving old parameters to detect front
        ' Backstop for depth above the surface: the dive timer stops and the diver is marked out
        ' of the water.
        If curDepth > 0 Then
            curDepth = 0
            tmrTime.Enabled = False
            inWater = False
        End If

        ' Max depth grows only while a dive is open, so movement before StartNextDivePC does not
        ' count.
        If isDivingInProcess = True And UDI_Vars.d > UDI_Vars.maxDepth Then
            UDI_Vars.maxDepth = UDI_Vars.d
            UDI_Vars.Global_Dmax = FormatNumber(UDI_Vars.maxDepth, 1)
        End If
        UDI_Vars.Global_Depth = FormatNumber(UDI_Vars.d, 1)
        UDI_Vars.Global_Ascent = Int(UDI_Vars.Ascent) ' Global variable for updating  asent speed display at timer sub
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)

        'alarming about acent speed violation!
        If UDI_Vars.Ascent > UDI_Vars.Max_Ascent_rate Then
            Sounds.SoundCaution()
            UDI_Vars.Ascent_violation_state = True ' acent violation on
        Else
            UDI_Vars.Ascent_violation_state = False ' acent violation off
        End If

        'begin calculations
        If UDI_Vars.Dive_state = 1 Then UDI_Vars.Global_Dive_Time = Int(curTime / 60) ' Global variable for updating  Dive Time display at timer sub

        ' Rough minutes to the surface: depth rounded to tens, plus total deco, plus 3. For d = 25
        ' with no deco this gives Int(30/10) + 0 + 3 = 6.
        UDI_Vars.TimeToSurface = Int((UDI_Vars.d + 5) / 10) + UDI_Vars.Total_Deco_T_text + 3

        UDI_Vars.Global_Time_To_Surf = UDI_Vars.TimeToSurface ' Global variable for updating  Time to surface display at timer sub
        UDI_Vars.Global_TotalDeco_time = UDI_Vars.Total_Deco_T_text ' Global variable for updating  total deco time display at timer sub

        'fake ceiling depth
        If isUnitsInFeets = True Then
            ' 328/100 is the metre-to-foot factor 3.28 used throughout this class, e.g. a 3 m
            ' ceiling shows 9.84.
            UDI_Vars.Global_ceiling_depth = ((328 * UDI_Vars.Ceiling_Depth) / 100)
        Else
            UDI_Vars.Global_ceiling_depth = UDI_Vars.Ceiling_Depth
        End If
        UDI_Vars.Global_deco_time = UDI_Vars.Deco_T_text ' Global variable for updating  deco time display at timer sub
        'fake ceiling depth in feets
        If isUnitsInFeets = True Then
            UDI_Vars.Global_ceiling_depth = ((328 * UDI_Vars.Ceiling_Depth) / 100)
        Else
            UDI_Vars.Global_ceiling_depth = UDI_Vars.Ceiling_Depth
        End If

        'fake Safety stop time
        UDI_Vars.Global_Safety_Stop_Time = Int((UDI_Vars.Recommended_stop_time + 59) / 60) ' Global variable for updating  Safety stop time display at timer sub
        'fake Safety stop deapth
        If isUnitsInFeets = True Then
            ' Stop depth is converted like the ceiling. The stop time just above is rounded up
            ' from seconds to whole minutes, e.g. 61 s gives Int(120/60) = 2.
            UDI_Vars.Global_Safety_Stop_Depth = ((328 * UDI_Vars.Recommended_stop) / 100) ' Global variable for updating  Safety stop depth display at timer sub
        Else
            UDI_Vars.Global_Safety_Stop_Depth = UDI_Vars.Recommended_stop
        End If
        'fake no decompression time
        If Int(UDI_Vars.no_deco_time) > 250 Then
            ' Above 250 the no-deco time is replaced by a dash placeholder instead of a number.
            UDI_Vars.Global_no_deco_time = "_ _ _"
        Else
            UDI_Vars.Global_no_deco_time = Int(UDI_Vars.no_deco_time) ' Global variable for updating  No deco time display at timer sub
        End If
        UDI_Vars.Global_PPO2 = FormatNumber(UDI_Vars.PPo2, 2)
        UDI_Vars.Global_CNS = Int(UDI_Vars.Cns)
        ' f0 is shown as a whole percent, e.g. 0.456 becomes 45.
        UDI_Vars.Global_F0 = Int(UDI_Vars.f0 * 100)

        ' Graphs refresh once every 20 in-dive simulated seconds. They are skipped while paused or
        ' on the surface.
        If ((curTime Mod 20) = 0) And (pause = False) And (UDI_Vars.Dive_state = 1) Then
            If -UDI_Vars.maxDepth < (itsDiveDepthGraph.MinValue + 3) Then
                ' When max depth comes within 3 of the bottom of the graph, the bottom grows by
                ' half and snaps to a multiple of 3. For example, -21 gives Int(-10.5)*3 = -33,
                ' and the labels read 33, 22 and 11 (108, 72 and 36 in feet).
                itsDiveDepthGraph.MinValue = Int(itsDiveDepthGraph.MinValue * 1.5 / 3) * 3
                Label030.Text = (-itsDiveDepthGraph.MinValue).ToString
                Label020.Text = ((-itsDiveDepthGraph.MinValue * 2) / 3).ToString
                Label010.Text = ((-itsDiveDepthGraph.MinValue * 1) / 3).ToString
                If isUnitsInFeets = True Then
                    Label010.Text = Math.Round((Val(Label010.Text) * 328) / 100).ToString
                    Label020.Text = Math.Round((Val(Label020.Text) * 328) / 100).ToString
                    Label030.Text = Math.Round((Val(Label030.Text) * 328) / 100).ToString
                End If
            End If

            If itsDiveDepthGraph.PointsCount > itsDiveDepthGraph.FixedPoints - 3 Then
                ' The time axis grows the same way, snapped to multiples of 5. For example, 20
                ' points become 30, labelled 15 and 29.
                itsDiveDepthGraph.FixedPoints = Int(itsDiveDepthGraph.FixedPoints * 1.5 / 5) * 5
                lblTime2.Text = Int(itsDiveDepthGraph.FixedPoints / 2)
                lblTime3.Text = itsDiveDepthGraph.FixedPoints - 1
            End If

            If (curTime Mod 60) = 0 Then
                ' One depth point per simulated minute, which matches the Depth_sampling of 60
                ' written into the header. The point keeps curDepth's negative sign.
                itsDiveDepthGraph.Add(curDepth)
                itsCurrentLogHeaderFile.AddPoint(curDepth)
            End If

            For i = 0 To UDI_Vars.Nd - 1
                If UDI_Vars.Fatal_Error_State = True Then
                    v = 100
                Else
                    If UDI_Vars.Pn(i) < UDI_Vars.Ps Then
                        v = 0
                    Else
                        ' Saturation percent of the span from Ps up to the compartment's MM0
                        ' value, e.g. Pn 20, Ps 7.9 and MM0 32.1 give 100*12.1/24.2 = 50. Below Ps
                        ' it shows 0, and a fatal error shows every compartment at 100.
                        v = 100.0 * (UDI_Vars.Pn(i) - UDI_Vars.Ps) / (UDI_Vars.MM0(i) - UDI_Vars.Ps)
                    End If
                End If

                itsTissueSaturationGraph.SetTissueSaturationPercentage(i, v)
            Next

            ' The scale labels follow the graph's current maximum percent, with the middle label
            ' at half of it.
            LabelTMax.Text = itsTissueSaturationGraph.itsMaxPercent.ToString
            LabelTMid.Text = (itsTissueSaturationGraph.itsMaxPercent / 2).ToString

            records = records + 1
            If records = 1200 Then records = 0 ' if more than 20 minutes, start from the begin
        End If

        ' Once back at the surface after passing 1 m depth, the vertical speed is zeroed so the
        ' simulated diver stays up.
        If (UDI_Vars.d <= 0) And (UDI_Vars.maxDepth > 1) Then
            dFactor = 0
            lblFactor.Text = "0"
        End If

        UpdateUdiDisplay()

    End Sub

    ''' <summary>
    ''' One device poll per tmrTime tick: it copies the unit's readings into the display fields,
    ''' then re-reads the dive settings and repaints.
    ''' </summary>
    Private Sub runUdiSimulator()
        Update_vars()

        Read_Dive_Settings(Me)

        Me.Refresh()
    End Sub

    Private Sub runLogSimulator()
    End Sub


    ''' <summary>
    ''' Slows a descent or speeds an ascent by 1 per click. At the surface with no descent in
    ''' progress there is nothing to rise from, so the click does nothing.
    ''' </summary>
    Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If (dFactor >= 0) And (UDI_Vars.Global_Depth = 0) Then Exit Sub

        Try
            ' A nonzero Event_Status means device communication is busy. Instead of acting, the
            ' click leaves code 2 (Up), 3 (Down) or 4 (Level) in it.
            If DeviceCommunication.Event_Status = 0 Then
                If UDI_Vars.Mode = MODE_PC_SIMULATOR Then
                    ' In PC mode speed changes are refused while paused. The device branch below
                    ' has no such check.
                    If pause = True Then Exit Sub
                    dFactor = dFactor + 1
                    ' Capped at 15, so repeated clicks at 15 leave it there.
                    If dFactor >= 15 Then dFactor = 15

                    ' show feet value
                    If isUnitsInFeets = False Then
                        lblFactor.Text = dFactor
                    ElseIf isUnitsInFeets = True Then
                        ' Feet display only: dFactor itself stays metric, e.g. 5 shows as 16.4.
                        lblFactor.Text = (dFactor * 328) / 100
                    End If
                End If

                If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
                    dFactor = dFactor + 1
                    If dFactor >= 15 Then dFactor = 15
                    ' show feet value
                    If isUnitsInFeets = False Then
                        lblFactor.Text = dFactor
                    ElseIf isUnitsInFeets = True Then
                        lblFactor.Text = (dFactor * 328) / 100
                    End If
                    ' Encodes the speed for the unit as 1024 plus the per-second rate in 1/256
                    ' units, with descent above 1024. For example, dFactor -10 gives Int(42.67) +
                    ' 1024 = 1066, and dFactor 5 gives Int(-21.33) = -22, so 1002.
                    UDI_Vars.Speed_tmp = Int(-dFactor / 60 * 256) + 1024

                    ' Each speed change opens the port, sends the header, the depth command and
                    ' the 16-bit speed word, and closes the port again.
                    OpenPort()
                    SendChar_FT(HeaderCmd)
                    SendChar_FT(Receive_Depth_cmd)
                    SendWord_FT(UDI_Vars.Speed_tmp)
                    ClosePort()
                End If
            Else
                DeviceCommunication.Event_Status = 2
            End If

        Catch ex As Exception

        End Try
        ' Any exception inside the block above is caught and dropped, so this refresh of the speed
        ' readout always runs.
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)

    End Sub


    ''' <summary>
    ''' Turns the raw registers of a polled unit into the Global_* display fields, sets the stop and
    ''' deco states, feeds the graphs, and opens or closes the logged dive when the unit's in-dive
    ''' flag changes.
    ''' </summary>
    Public Sub Update_vars()

        ' Runs before any UDI_ field is read below.
        ReadParameters(Me)

        ' Indications start cleared on every poll and are raised again only by the checks below.
        UDI_Vars.Arrows_state = 0
        UDI_Vars.Safety_Stop_state = 0
        UDI_Vars.Ascent_violation_state = False
        UDI_Vars.Deep_Stop_state = 0
        UDI_Vars.Deco_Stop_state = 0

        UDI_Vars.Global_DiveIndex = UDI_Vars.UDI_Dive_Counter

        Dim Temp_Dive_depth_cache As Object

        ' Raw depth is scaled by 256, e.g. 6400 reads as 25.0. The result is a formatted value
        ' held in an Object and later used in arithmetic.
        Temp_Dive_depth_cache = FormatNumber((UDI_Vars.UDI_Depth / 256), 1)
        UDI_Vars.Global_Depth = Temp_Dive_depth_cache

        ' On the surface the max-depth and PO2 slots show the EAN percent and the PO2 depth
        ' setting instead.
        If isDivingInProcess = True Then
            UDI_Vars.Global_Dmax = FormatNumber(UDI_Vars.UDI_Dmax / 256, 1)
        Else
            UDI_Vars.Global_EAN = sclEAN.Value.ToString & "%"
            UDI_Vars.Global_PO2 = Max_depth_txt.Text
        End If
        If isDivingInProcess = True Then
            UDI_Vars.Global_Dive_Time = UDI_Vars.UDI_Dive_Time ' Global variable for updating  Dive Time display at timer sub
        End If
        ' Whole-metre estimate: (depth + 5)/10 plus total deco plus recommended stop time. For
        ' example, 25.0 m with 2 of deco and a 3 stop gives 3 + 2 + 3 = 8.
        UDI_Vars.UDI_TimeToSurface = ((Temp_Dive_depth_cache + 5) / 10) + UDI_Vars.UDI_Total_deco_time + UDI_Vars.UDI_Recommended_stop_time
        If isDivingInProcess = True Then
            UDI_Vars.Global_Time_To_Surf = (Int(UDI_Vars.UDI_TimeToSurface)) ' Global variable for updating  Time to surface display at timer sub
        End If
        ' Raw ceiling is reduced to half-unit steps, rounded down, e.g. 1000 gives Int(7.8125)/2 =
        ' 3.5.
        UDI_Vars.UDI_ceiling_depth = Int(UDI_Vars.UDI_ceiling_depth / 128) / 2

        ' DIVE_ON in the status register is the in-dive flag. It alone decides surface versus
        ' dive here and again at the end of this method.
        If (UDI_Vars.UDI_Status_reg And DIVE_ON) = 0 Then 'if not in_dive flag

            ' Surface: the interval since the last dive is taken from the unit.
            UDI_Vars.Dive_state = 0
            UDI_Vars.Global_SIT = UDI_Vars.UDI_SIT

        Else
            'Arrows indications
            UDI_Vars.Safety_Stop_state = 0
            UDI_Vars.Deep_Stop_state = 0
            UDI_Vars.Arrows_state = 0
            UDI_Vars.Deco_Stop_state = 0
            UDI_Vars.Dive_state = 1
            ' No-deco time is used up while deco is owed, so the deco screen is chosen with the
            ' unit's deco time and ceiling.
            If UDI_Vars.UDI_no_deco_time = 0 And UDI_Vars.UDI_Total_deco_time <> 0 Then
                UDI_Vars.No_Deco_state = 0 ' normal diving
                UDI_Vars.Global_deco_time = UDI_Vars.UDI_deco_time

                If isUnitsInFeets = True Then
                    UDI_Vars.Global_ceiling_depth = ((328 * UDI_Vars.UDI_ceiling_depth) / 100)
                Else
                    UDI_Vars.Global_ceiling_depth = UDI_Vars.UDI_ceiling_depth
                End If

                ' A recommended stop deeper than the ceiling overrides the deco screen.
                ' No_Deco_state goes back to 1, and the stop kind follows its depth: exactly 3 is
                ' a safety stop, anything else a deep stop.
                If UDI_Vars.UDI_Recommended_stop > UDI_Vars.UDI_ceiling_depth Then 'If not enough time for cmdCut deco stops
                    UDI_Vars.No_Deco_state = 1
                    UDI_Vars.DecoStop_start = 0
                    If UDI_Vars.UDI_Recommended_stop = 3 Then
                        UDI_Vars.Safety_Stop_state = 1
                    Else
                        UDI_Vars.Deep_Stop_state = 1
                    End If
                    UDI_Vars.Global_Safety_Stop_Time = UDI_Vars.UDI_Recommended_stop_time
                    UDI_Vars.Global_Safety_Stop_Depth = GetDistanceInCurrentUnits(UDI_Vars.UDI_Recommended_stop)
                End If

            Else
                UDI_Vars.Deep_Stop_state = 0
                UDI_Vars.Safety_Stop_state = 0
                UDI_Vars.No_Deco_state = 1
                ' In no-deco diving a stop is flagged only when the current depth plus 3 is still
                ' shallower than the stop depth. Stops deeper than 3 count as deep stops, and
                ' exactly 3 as a safety stop.
                If ((UDI_Vars.UDI_Depth / 256) + 3) < UDI_Vars.UDI_Recommended_stop Then
                    If (UDI_Vars.UDI_Recommended_stop > 3) Then
                        UDI_Vars.Deep_Stop_state = 1
                    ElseIf UDI_Vars.UDI_Recommended_stop = 3 Then
                        UDI_Vars.Safety_Stop_state = 1
                    End If
                End If
                UDI_Vars.Global_Safety_Stop_Time = UDI_Vars.UDI_Recommended_stop_time
                UDI_Vars.Global_Safety_Stop_Depth = GetDistanceInCurrentUnits(UDI_Vars.UDI_Recommended_stop)

                ' Above 250 the no-deco time shows as dashes.
                If UDI_Vars.UDI_no_deco_time > 250 Then
                    UDI_Vars.Global_no_deco_time = "---"
                Else
                    UDI_Vars.Global_no_deco_time = UDI_Vars.UDI_no_deco_time
                End If
            End If
        End If

        ' Raw ascent is halved, rounding up, e.g. 7 gives Int(8/2) = 4.
        UDI_Vars.Global_Ascent = Int((UDI_Vars.UDI_Ascent + 1) / 2)
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)

        UDI_Vars.Global_TotalDeco_time = UDI_Vars.UDI_Total_deco_time
        ' The PPO2 field is filled from UDI_OTU scaled by 1/100 to two decimals.
        UDI_Vars.Global_PPO2 = FormatNumber(UDI_Vars.UDI_OTU / 100, 2)

        ' CNS is scaled by 1/256 and f0 by 1/4096, and f0 is then shown as a whole percent, e.g.
        ' raw 2048 gives 0.500 and so 50.
        UDI_Vars.Global_CNS = Int(UDI_Vars.UDI_CNS / 256)
        UDI_Vars.Global_F0 = Int(FormatNumber((UDI_Vars.UDI_f0 / 4096), 3) * 100)
        UDI_Vars.Global_Time2fly = UDI_Vars.UDI_Time2fly

        ' The more-info form gets the unit's SIT values as they stand, on every poll.
        frmMoreInf.lblTotalSIT.Text = UDI_Vars.UDI_Total_SIT
        frmMoreInf.lblSIT.Text = UDI_Vars.UDI_SIT


        For i = 0 To UDI_Vars.Nd - 1
            ' The unit supplies compartment percentages directly. Gauge mode shows every
            ' compartment full.
            v = UDI_Vars.UDI_MM0(i)
            If UDI_Vars.Gauge_Mode_State = True Then v = 100
            itsTissueSaturationGraph.SetTissueSaturationPercentage(i, v)
        Next

        LabelTMax.Text = itsTissueSaturationGraph.itsMaxPercent.ToString
        LabelTMid.Text = (itsTissueSaturationGraph.itsMaxPercent / 2).ToString


        ' Lets pending window messages, including button clicks, run in the middle of this update,
        ' so other handlers can change shared state before the graph steps below.
        Application.DoEvents()

        ' Same depth-axis growth rule as the PC simulator, but driven by the unit's max depth.
        If (-FormatNumber((UDI_Vars.UDI_Dmax / 256), 1) < (itsDiveDepthGraph.MinValue + 3)) Then
            itsDiveDepthGraph.MinValue = Int(itsDiveDepthGraph.MinValue * 1.5 / 3) * 3
            Label030.Text = (-itsDiveDepthGraph.MinValue).ToString
            Label020.Text = ((-itsDiveDepthGraph.MinValue * 2) / 3).ToString
            Label010.Text = ((-itsDiveDepthGraph.MinValue * 1) / 3).ToString
            If isUnitsInFeets = True Then
                Label010.Text = Math.Round((Val(Label010.Text) * 328) / 100).ToString
                Label020.Text = Math.Round((Val(Label020.Text) * 328) / 100).ToString
                Label030.Text = Math.Round((Val(Label030.Text) * 328) / 100).ToString
            End If
        End If

        If itsDiveDepthGraph.PointsCount > itsDiveDepthGraph.FixedPoints - 3 Then
            itsDiveDepthGraph.FixedPoints = Int(itsDiveDepthGraph.FixedPoints * 1.5 / 5) * 5
            lblTime2.Text = Int(itsDiveDepthGraph.FixedPoints / 2)
            lblTime3.Text = itsDiveDepthGraph.FixedPoints - 1
        End If


        ' Dive start and end follow the DIVE_ON bit. The first poll with it set opens a new header
        ' under the serial number from SetUDISN and switches the labels to the dive layout, and
        ' the first poll without it closes the dive and offers saving.
        If (UDI_Vars.UDI_Status_reg And DIVE_ON) <> 0 Then ' if in_dive flag
            If Not isDivingInProcess Then
                btnSave.Visible = False
                StartNextDiveUDI(udiSerialNumber)
                Label5.Text = "DMax:"
                Label2.Text = "dive time"
                Label3.Text = "surf time"
                Label10.Text = "SIT"
                Label6.Visible = False
                lblCeiling.Visible = False
            End If
            ' One point per poll while diving, negated so that the graph and log hold negative
            ' depths as in PC mode.
            itsDiveDepthGraph.Add(-Temp_Dive_depth_cache)
            itsCurrentLogHeaderFile.AddPoint(-Temp_Dive_depth_cache)
        Else
            If isDivingInProcess Then
                FinishCurrentDiveUDI()
                btnSave.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the display fields from stored log samples at Log_Dive_Pointer. It is called
    ''' whenever the track cursor moves, so every value here comes from the Mem_ arrays rather than
    ''' from a live model.
    ''' </summary>
    Public Sub Log_Update_vars()
        'Init Arrow flags
        UDI_Vars.Arrows_state = 0
        UDI_Vars.Safety_Stop_state = 0
        UDI_Vars.Ascent_violation_state = False
        UDI_Vars.Deep_Stop_state = 0
        UDI_Vars.Deco_Stop_state = 0

        'Check in gauge mode flag from log
        If (UDI_Vars.Log_Eta And UDI_Control_Reg.Gauge_Mode) <> 0 Then
            ' The Gauge_Mode bit of the log's control byte decides whether the surface readings
            ' are masked.
            MaskSurfaceForGaugeMode(True)
        Else
            MaskSurfaceForGaugeMode(False)
        End If
        'Show Dive number
        UDI_Vars.Global_DiveIndex = UDI_Vars.Log_Dive_number

        'Fatal Error check
        If UDI_Vars.Fatal_Error_State = False And UDI_Vars.Mem_Fatal_Error(UDI_Vars.Log_Dive_Pointer) = 1 And UDI_Vars.Fatal_Error_LogIndex = Short.MaxValue Then
            ' Short.MaxValue means no error index is recorded yet. The first pointer at which the log
            ' shows a fatal error is kept, so the error shows at that point and every later one and
            ' clears when the cursor moves back before it.
            UDI_Vars.Fatal_Error_LogIndex = UDI_Vars.Log_Dive_Pointer
        End If
        'Fatal Error check
        If UDI_Vars.Fatal_Error_LogIndex <= UDI_Vars.Log_Dive_Pointer Then
            UDI_Vars.Fatal_Error_State = True
        Else
            UDI_Vars.Fatal_Error_State = False
            ' Same first-index rule for the PPO2 error, checked only while no fatal error index is
            ' at or before the cursor. A PPO2 error also raises the fatal state.
            If UDI_Vars.PPO2_Error_State = False And UDI_Vars.Mem_PPO2_Error(UDI_Vars.Log_Dive_Pointer) = 1 And UDI_Vars.PPO2_Error_LogIndex = Short.MaxValue Then
                UDI_Vars.PPO2_Error_LogIndex = UDI_Vars.Log_Dive_Pointer
            End If
            'PPO2 Error check
            If UDI_Vars.PPO2_Error_LogIndex <= UDI_Vars.Log_Dive_Pointer Then
                UDI_Vars.PPO2_Error_State = True
                UDI_Vars.Fatal_Error_State = True
            Else
                UDI_Vars.PPO2_Error_State = False
                UDI_Vars.Fatal_Error_State = False
            End If
        End If

        'Update Global variable for updating  relevent display at timer sub from log 
        UDI_Vars.Global_Depth = FormatNumber(-UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer), 1)
        ' Max depth is the whole dive's value, not the value at the cursor.
        UDI_Vars.Global_Dmax = FormatNumber(UDI_Vars.Dmax, 1)
        UDI_Vars.Global_Dive_Time = UDI_Vars.Mem_Dive_Time(UDI_Vars.Log_Dive_Pointer)
        'correcting no deco time warning
        If UDI_Vars.Mem_no_deco_time(UDI_Vars.Log_Dive_Pointer) > 300 Then
            ' The log uses 300 as its dash threshold, not the 250 used by the live modes.
            UDI_Vars.Global_no_deco_time = "_ _ _"
        Else
            UDI_Vars.Global_no_deco_time = UDI_Vars.Mem_no_deco_time(UDI_Vars.Log_Dive_Pointer)
        End If

        UDI_Vars.Global_TotalDeco_time = UDI_Vars.Mem_Total_deco_time(UDI_Vars.Log_Dive_Pointer)
        UDI_Vars.Global_SIT = 0
        UDI_Vars.Global_deco_time = UDI_Vars.Mem_deco_time(UDI_Vars.Log_Dive_Pointer)
        UDI_Vars.Global_ceiling_depth = UDI_Vars.Mem_ceiling_depth(UDI_Vars.Log_Dive_Pointer)
        If isUnitsInFeets = True Then
            ' Logged ceiling and stop depths are metric, so they are rounded to whole feet here.
            ' For example, 3 gives 9.84, which shows as 10.
            UDI_Vars.Global_ceiling_depth = (Math.Round(((Val(UDI_Vars.Global_ceiling_depth) * 328) / 100))).ToString
        End If
        UDI_Vars.Global_Time2fly = UDI_Vars.Log_Time2Fly
        UDI_Vars.Global_Ascent = UDI_Vars.Mem_Ascent(UDI_Vars.Log_Dive_Pointer)
        UDI_Vars.Global_PPO2 = FormatNumber(UDI_Vars.Mem_PPO2(UDI_Vars.Log_Dive_Pointer), 1)
        UDI_Vars.Global_CNS = Int(UDI_Vars.Mem_CNS(UDI_Vars.Log_Dive_Pointer))
        UDI_Vars.Global_F0 = Int(FormatNumber((UDI_Vars.Mem_f0(UDI_Vars.Log_Dive_Pointer)), 3) * 100)
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)

        UDI_Vars.Global_Safety_Stop_Time = UDI_Vars.Mem_Recommended_stop_time(UDI_Vars.Log_Dive_Pointer)
        UDI_Vars.Global_Safety_Stop_Depth = UDI_Vars.Mem_Recommended_stop(UDI_Vars.Log_Dive_Pointer)
        If isUnitsInFeets = True Then
            UDI_Vars.Global_Safety_Stop_Depth = (Math.Round(((Val(UDI_Vars.Global_Safety_Stop_Depth) * 328) / 100))).ToString
        End If
        ' Same estimate as in device mode, built from the display strings, e.g. depth 12.0, 0 deco
        ' and 3 stop time give Int(1.7 + 0 + 3) = 4.
        UDI_Vars.Global_Time_To_Surf = Int(((Val(UDI_Vars.Global_Depth) + 5) / 10) + Val(UDI_Vars.Global_TotalDeco_time) + Val(UDI_Vars.Global_Safety_Stop_Time))

        ' The last sample counts as the surface, and every earlier sample as in-dive.
        If UDI_Vars.Log_Dive_Pointer >= (UDI_Vars.Log_Depth_No_points - 1) Then
            UDI_Vars.Dive_state = 0
        Else
            UDI_Vars.Dive_state = 1
            ' Zero no-deco time with deco owed selects the deco screen.
            If UDI_Vars.Mem_no_deco_time(UDI_Vars.Log_Dive_Pointer) = 0 And UDI_Vars.Mem_Total_deco_time(UDI_Vars.Log_Dive_Pointer) <> 0 Then
                UDI_Vars.No_Deco_state = 0 'change normal indication to No_Deco indication but without decompression time history
            Else
                UDI_Vars.No_Deco_state = 1 'change No_dec indication to normal indication
            End If
        End If
        For i = 0 To UDI_Vars.Nd - 1
            If UDI_Vars.Fatal_Error_State = True Then
                v = 100
            Else
                ' The log stores saturation percentages per compartment and sample. A fatal error
                ' shows all compartments at 100 instead.
                v = UDI_Vars.Mem_Pn_Saturation(i, UDI_Vars.Log_Dive_Pointer)
            End If
            itsTissueSaturationGraph.SetTissueSaturationPercentage(i, v)
        Next

        LabelTMax.Text = itsTissueSaturationGraph.itsMaxPercent.ToString
        LabelTMid.Text = (itsTissueSaturationGraph.itsMaxPercent / 2).ToString

        ' At the last sample all ascent and stop indications are cleared.
        If UDI_Vars.Dive_state = 0 Then
            'asending arrows indivcations
            UDI_Vars.Global_Ascent = 0
            'Surface stop
            UDI_Vars.Safety_Stop_state = 0
            UDI_Vars.Arrows_state = 0
            UDI_Vars.Deco_Stop_state = 0
        Else
            'Decompression stop indication "STOP" (but not safty)
            If (UDI_Vars.Mem_ceiling_depth(UDI_Vars.Log_Dive_Pointer) + 3) > -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) Then
                ' A deco stop shows while depth is shallower than ceiling + 3, e.g. ceiling 6 at
                ' depth 8 gives the straight arrow and at depth 4 the up arrow.
                UDI_Vars.Deco_Stop_state = 1
                UDI_Vars.Arrows_state = 1 'straight arrow
                If -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) < UDI_Vars.Mem_ceiling_depth(UDI_Vars.Log_Dive_Pointer) Then
                    UDI_Vars.Arrows_state = 2 'up arrow
                End If
                If -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) > UDI_Vars.Mem_ceiling_depth(UDI_Vars.Log_Dive_Pointer) + 3 Then
                    UDI_Vars.Arrows_state = 3 'down arrow
                End If
            Else
                ' alarm off
                UDI_Vars.Safety_Stop_state = 0
                UDI_Vars.Deep_Stop_state = 0
                UDI_Vars.Arrows_state = 0
                UDI_Vars.Deco_Stop_state = 0

                If UDI_Vars.Mem_Recommended_stop_state(UDI_Vars.Log_Dive_Pointer) = 1 And Not UDI_Vars.Fatal_Error_State Then
                    ' Recommended stops are shown only without a fatal error and only while
                    ' shallower than the stop depth + 3. Exactly 3 is the safety stop, any other
                    ' depth a deep stop.
                    If (UDI_Vars.Mem_Recommended_stop(UDI_Vars.Log_Dive_Pointer) + 3) > -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) Then
                        If UDI_Vars.Mem_Recommended_stop(UDI_Vars.Log_Dive_Pointer) = 3 Then
                            UDI_Vars.Safety_Stop_state = 1
                        Else
                            UDI_Vars.Deep_Stop_state = 1
                        End If
                        UDI_Vars.Arrows_state = 1 'straight arrow
                        If -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) < UDI_Vars.Mem_Recommended_stop(UDI_Vars.Log_Dive_Pointer) Then
                            UDI_Vars.Arrows_state = 2 'up arrow
                        End If
                        If -UDI_Vars.Mem_Depth(UDI_Vars.Log_Dive_Pointer) > (UDI_Vars.Mem_Recommended_stop(UDI_Vars.Log_Dive_Pointer) + 3) Then
                            UDI_Vars.Arrows_state = 3 'down arrow
                        End If
                    End If
                End If
            End If
        End If

        ' Refreshes the unit display from the fields just rebuilt.
        UpdateUdiDisplay()
    End Sub

    ''' <summary>
    ''' Speeds a descent by 1 per click, limited at -15. In PC mode the first click also starts the
    ''' dive clock and opens a new logged dive under the serial "pcsim".
    ''' </summary>
    Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If DeviceCommunication.Event_Status = 0 Then
            If UDI_Vars.Mode = MODE_PC_SIMULATOR Then
                If pause = True Then Exit Sub
                ' Only when the dive timer is off: start it, open the log header, lock the
                ' settings and stop the surface-interval counter. Later clicks only change the
                ' speed.
                If Not tmrTime.Enabled Then
                    tmrTime.Enabled = True
                    inWater = True
                    StartNextDivePC("pcsim")
                    EnableDiveConfig(False)
                    tmrPcSit.Enabled = False
                End If
                dFactor = dFactor - 1
                If dFactor <= -15 Then dFactor = -15
                ' show feet value
                If isUnitsInFeets = False Then
                    lblFactor.Text = dFactor
                ElseIf isUnitsInFeets = True Then
                    lblFactor.Text = (dFactor * 328) / 100
                End If
                cmdStopPlay.Enabled = True
            End If
            If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
                ' On the surface the device graph restarts from a single zero point.
                If (UDI_Vars.UDI_Status_reg And DIVE_ON) = 0 Then 'if not in_dive flag
                    itsDiveDepthGraph.Clear()
                    itsDiveDepthGraph.Add(0)
                End If
                If Not tmrTime.Enabled Then tmrTime.Enabled = True

                dFactor = dFactor - 1
                If dFactor <= -15 Then dFactor = -15
                ' show feet value
                If isUnitsInFeets = False Then
                    lblFactor.Text = dFactor
                ElseIf isUnitsInFeets = True Then
                    lblFactor.Text = (dFactor * 328) / 100
                End If
                ' Same encoding as cmdUp, e.g. dFactor -1 gives Int(4.27) + 1024 = 1028.
                UDI_Vars.Speed_tmp = Int(-dFactor / 60 * 256) + 1024

                OpenPort()
                SendChar_FT(HeaderCmd)
                SendChar_FT(Receive_Depth_cmd)
                SendWord_FT(UDI_Vars.Speed_tmp)
                ClosePort()
            End If
        Else
            DeviceCommunication.Event_Status = 3
        End If
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)
    End Sub

    ''' <summary>
    ''' Sets a zero vertical speed. For the unit, 1024 is the zero point of the speed encoding.
    ''' </summary>
    Sub cmdLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLevel.Click
        If DeviceCommunication.Event_Status = 0 Then

            If UDI_Vars.Mode = MODE_PC_SIMULATOR Then
                dFactor = 0
                lblFactor.Text = dFactor
            End If

            If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
                dFactor = 0
                lblFactor.Text = dFactor
                UDI_Vars.Speed_tmp = 1024

                OpenPort()
                SendChar_FT(HeaderCmd)
                SendChar_FT(Receive_Depth_cmd)
                SendWord_FT(UDI_Vars.Speed_tmp)
                ClosePort()
            End If
        Else
            DeviceCommunication.Event_Status = 4
        End If
        itsUdiControl.SetDiveSpeed(UDI_Vars.Global_Ascent, UDI_Vars.Mode)
    End Sub

    ''' <summary>
    ''' Toggles pause. Image 0 is the playing state and image 1 the paused state, and resuming also
    ''' hides any stop explanation.
    ''' </summary>
    Private Sub cmdStopPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopPlay.Click
        If pause = True Then
            ShowStopExplain(False, "")
            pause = False
            cmdStopPlay.Image = imagesBtnPause.Images(0)
        Else
            pause = True
            cmdStopPlay.Image = imagesBtnPause.Images(1)
        End If
    End Sub

    ''' <summary>
    ''' Dispatches each tick by mode. Each runner is followed by one more display refresh, so
    ''' runPcSimulator's own refresh runs a second time.
    ''' </summary>
    Private Sub tmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTime.Tick
        'PC Simulator
        If UDI_Vars.Mode = MODE_PC_SIMULATOR Then
            runPcSimulator()
            UpdateUdiDisplay()
        End If

        'UDI simulator
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            runUdiSimulator()
            UpdateUdiDisplay()
        End If

        If UDI_Vars.Mode = MODE_LOG_SIMULATOR Then
            runLogSimulator()
            UpdateUdiDisplay()
        End If
    End Sub

    Private Sub cmdMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMore.Click
        DisplayService_RGBM()
    End Sub

    ''' <summary>
    ''' Resets the window for a fresh PC simulation: graphs, gas, model state and display fields. It
    ''' leaves tmrTime off, so the dive starts only with the first Down click, and starts the
    ''' surface-interval counter.
    ''' </summary>
    Public Sub Start_PC_Simulation()
        pcSit = 0
        tmrPcSit.Enabled = True
        tmrTime.Enabled = False
        EnableDiveConfig(True)
        itsDiveDepthGraph.SetColor(Color.FromArgb(208, 241, 212))
        itsTissueSaturationGraph.SetGraphImage(0)

        ' The check runs before Mode is switched to PC below, so leaving device mode first sends
        ' the unit its normal-mode command.
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            OpenPort()
            SendChar_FT(HeaderCmd)
            SendChar_FT(Enter_Normal_Mode_cmd)
            ClosePort()
        End If

        UDI_Vars.Ascent = 0
        ' 60/3600, i.e. 1/60.
        UDI_Vars.Time_ratio = 60 / 3600 ' time coefficient

        'reset messages
        itsDiveDepthGraph.Clear()
        itsDiveDepthGraph.Add(0)
        ' The depth axis starts at 21 units, with labels 21, 14 and 7 (69, 46 and 23 in feet).
        itsDiveDepthGraph.MinValue = -21

        Label030.Text = (-itsDiveDepthGraph.MinValue).ToString
        Label020.Text = ((-itsDiveDepthGraph.MinValue * 2) / 3).ToString
        Label010.Text = ((-itsDiveDepthGraph.MinValue * 1) / 3).ToString


        If isUnitsInFeets = True Then
            Label010.Text = Math.Round((Val(Label010.Text) * 328) / 100).ToString
            Label020.Text = Math.Round((Val(Label020.Text) * 328) / 100).ToString
            Label030.Text = Math.Round((Val(Label030.Text) * 328) / 100).ToString
        End If

        ' 20 time points, labelled 10 and 20.
        itsDiveDepthGraph.FixedPoints = 20

        lblTime2.Text = Int(itsDiveDepthGraph.FixedPoints / 2)
        lblTime3.Text = Int(itsDiveDepthGraph.FixedPoints / 1)

        CleanCursor()
        ' Air, 21% oxygen: FOx2 0.21 and FNy2 0.79. Alpha 1 matches the first altitude band.
        sclEAN.Value = 21             'reset 02% set to default setting of 21%
        UDI_Vars.POx2 = 21
        UDI_Vars.FOx2 = UDI_Vars.POx2 / 100
        UDI_Vars.FNy2 = 1 - UDI_Vars.FOx2
        UDI_Vars.Alpha = 1
        UDI_Vars.maxDepth = 0
        curDepth = 0
        curTime = 0
        dFactor = 0
        inWater = False
        Conserv_level.SelectedIndex = 2
        Altitude_Combo.SelectedIndex = 0
        UDI_Vars.no_deco_time = 0
        UDI_Vars.Total_Deco_T_text = 0
        ' The model is reset only after the gas, alpha and combo settings above are in place.
        ' User_Initial_exe then recomputes from them.
        First_Dive_Reset(Me)
        User_Initial_exe(Me)

        pause = False
        cmdStopPlay.Image = imagesBtnPause.Images(0)
        beeped = False

        For i = 0 To UDI_Vars.Nd - 1
            itsTissueSaturationGraph.SetTissueSaturationPercentage(i, 0)
        Next

        LabelTMax.Text = itsTissueSaturationGraph.itsMaxPercent.ToString
        LabelTMid.Text = (itsTissueSaturationGraph.itsMaxPercent / 2).ToString

        UDI_Vars.Mode = MODE_PC_SIMULATOR
        UDI_Vars.Max_Ascent_rate = 10

        ' 50 ms per simulated second makes the PC dive run 20 times faster than real time, so one
        ' simulated minute takes 3 s.
        tmrTime.Interval = 50
        frmMoreInf.lblTotalSIT.Text = UDI_Vars.total_sit
        frmMoreInf.lblSIT.Text = UDI_Vars.SIT

        frmMoreInf.lblCns.Text = FormatNumber(UDI_Vars.Cns, 2)
        frmMoreInf.lblf0.Text = FormatNumber(UDI_Vars.f0, 2)
        ' Time to fly is split into two parts by 60, e.g. 135 shows as "2 : 15".
        frmMoreInf.lblTimeToFly.Text = Int(UDI_Vars.Time2fly_Text / 60) & " : " & Int(UDI_Vars.Time2fly_Text Mod 60)

        UDI_Vars.Recommended_Stop_state = 0
        UDI_Vars.Global_SIT = 0
        UDI_Vars.Global_Depth = "0.0"
        UDI_Vars.Global_Dive_Time = 0
        UDI_Vars.Global_Time2fly = 0
        UDI_Vars.Global_Dmax = 0
        UDI_Vars.Global_DiveIndex = 0
        UpdateUdiDisplay()
    End Sub

    ''' <summary>
    ''' Switches to polling a connected unit: it sets the poll interval, reads the unit's dive
    ''' settings and altitude factor, resets the graph, and takes a first reading at once instead of
    ''' waiting a full interval.
    ''' </summary>
    Public Sub Start_UDI_Simulation()
        tmrPcSit.Enabled = False
        EnableDiveConfig(False)
        itsDiveDepthGraph.SetColor(Color.FromArgb(188, 241, 232))
        itsTissueSaturationGraph.SetGraphImage(1)
        cmdStopPlay.Image = imagesBtnPause.Images(2)

        ' In simulator mode the unit is first put into its simulation mode and polled every 3 s,
        ' or every 5 s when its reported version is above 20. Otherwise it is polled every 15 s.
        If RunAsSimulator_cmd.Checked = True Then
            OpenPort()
            SendChar_FT(HeaderCmd)
            SendChar_FT(Enter_Sim_Mode_cmd)
            ClosePort()

            tmrTime.Interval = 3000
            Dim Temp_str As String = Read_Software_Ver()
            wait(200)
            If Len(Temp_str) = 20 Then
                ' From a 20-character version reply, the two characters starting at position 15
                ' (prefix length 13 plus 2) are read as the version number.
                Temp_str = Mid(Temp_str, Len("PRIDEVIO-x002") + 2, 2)
                Dim Version_int As Short = CShort(Temp_str)

                If Version_int > 20 Then
                    tmrTime.Interval = 5000
                End If
            End If
        Else
            tmrTime.Interval = 15000
        End If

        DeviceCommunication.Event_Status = 0
        UDI_Vars.Mode = MODE_UDI_SIMULATOR
        Read_Dive_Settings(Me)

        ' Altitude index 0..3 maps to Alpha 1, 0.858, 0.766 and 0.657. Any other index leaves
        ' Alpha as it was.
        If UDI_Vars.UDI_Alpha = 3 Then
            UDI_Vars.Alpha = 0.657
        End If
        If UDI_Vars.UDI_Alpha = 2 Then
            UDI_Vars.Alpha = 0.766
        End If
        If UDI_Vars.UDI_Alpha = 1 Then
            UDI_Vars.Alpha = 0.858
        End If
        If UDI_Vars.UDI_Alpha = 0 Then
            UDI_Vars.Alpha = 1
        End If

        ' Surface pressure term scaled by altitude, e.g. index 2 gives 7.9*0.766 = 6.05. It is the
        ' Ps used in the tissue-saturation formula.
        UDI_Vars.Ps = 7.9 * UDI_Vars.Alpha

        If Not tmrTime.Enabled Then tmrTime.Enabled = True

        Me.Text = "Simulator (UDI)"
        'reset messages
        itsDiveDepthGraph.Clear()
        itsDiveDepthGraph.Add(0)
        itsDiveDepthGraph.MinValue = -21

        Label030.Text = -itsDiveDepthGraph.MinValue
        Label020.Text = (-itsDiveDepthGraph.MinValue * 2) / 3
        Label010.Text = (-itsDiveDepthGraph.MinValue * 1) / 3
        If isUnitsInFeets = True Then
            Label010.Text = Math.Round((Val(Label010.Text) * 328) / 100).ToString
            Label020.Text = Math.Round((Val(Label020.Text) * 328) / 100).ToString
            Label030.Text = Math.Round((Val(Label030.Text) * 328) / 100).ToString
        End If

        itsDiveDepthGraph.FixedPoints = 20

        lblTime2.Text = Int(itsDiveDepthGraph.FixedPoints / 2)
        lblTime3.Text = Int(itsDiveDepthGraph.FixedPoints / 1)

        CleanCursor()
        ' Runs one tick by hand so that the display fills immediately.
        tmrTime_Tick(tmrTime, New EventArgs)
    End Sub


    ''' <summary>
    ''' Re-applies the unit's dive settings, altitude factor, poll interval and graph reset without
    ''' sending the enter-simulation command, then takes an immediate reading.
    ''' </summary>
    Public Sub Update_UDI_Configuration()
        'udi simulator

        Read_Dive_Settings(Me)

        If UDI_Vars.UDI_Alpha = 3 Then
            UDI_Vars.Alpha = 0.657
        End If
        If UDI_Vars.UDI_Alpha = 2 Then
            UDI_Vars.Alpha = 0.766
        End If
        If UDI_Vars.UDI_Alpha = 1 Then
            UDI_Vars.Alpha = 0.858
        End If
        If UDI_Vars.UDI_Alpha = 0 Then
            UDI_Vars.Alpha = 1
        End If

        UDI_Vars.Ps = 7.9 * UDI_Vars.Alpha

        If RunAsSimulator_cmd.Checked = True Then
            tmrTime.Interval = 3000
            Dim Temp_str As String = Read_Software_Ver()
            wait(200)
            If Len(Temp_str) = 20 Then
                Temp_str = Mid(Temp_str, Len("PRIDEVIO-x002") + 2, 2)
                Dim Version_int As Short = CShort(Temp_str)

                If Version_int > 20 Then
                    tmrTime.Interval = 5000
                End If
            End If
        Else
            tmrTime.Interval = 15000
        End If

        If Not tmrTime.Enabled Then tmrTime.Enabled = True

        Me.Text = "Simulator (UDI)"
        'reset messages
        itsDiveDepthGraph.Clear()
        itsDiveDepthGraph.Add(0)
        itsDiveDepthGraph.MinValue = -21

        Label030.Text = -itsDiveDepthGraph.MinValue
        Label020.Text = (-itsDiveDepthGraph.MinValue * 2) / 3
        Label010.Text = (-itsDiveDepthGraph.MinValue * 1) / 3
        If isUnitsInFeets = True Then
            Label010.Text = Math.Round((Val(Label010.Text) * 328) / 100).ToString
            Label020.Text = Math.Round((Val(Label020.Text) * 328) / 100).ToString
            Label030.Text = Math.Round((Val(Label030.Text) * 328) / 100).ToString
        End If

        itsDiveDepthGraph.FixedPoints = 20

        lblTime2.Text = Int(itsDiveDepthGraph.FixedPoints / 2)
        lblTime3.Text = Int(itsDiveDepthGraph.FixedPoints / 1)

        CleanCursor()
        tmrTime_Tick(tmrTime, New EventArgs)
    End Sub

    ''' <summary>
    ''' Prepares log replay. Samples are shown when the track cursor moves, through
    ''' trackCursor_ValueChanged, and the 1 ms timer only keeps refreshing the display.
    ''' </summary>
    Public Sub Start_Log_Simulation()
        EnableDiveConfig(False)
        itsDiveDepthGraph.SetColor(Color.FromArgb(208, 241, 212))
        itsTissueSaturationGraph.SetGraphImage(0)
        UDI_Vars.Mode = MODE_LOG_SIMULATOR
        tmrTime.Interval = 1

        'reset messages
        itsDiveDepthGraph.Clear()
        itsDiveDepthGraph.Add(0)
    End Sub

    ''' <summary>
    ''' The cursor range is reset to the current point count each time, so points added since the
    ''' last call become reachable.
    ''' </summary>
    Public Sub ShowCursor()
        trackCursor.Visible = True
        trackCursor.Maximum = itsDiveDepthGraph.PointsCount - 1
        itsDiveDepthGraph.ShowCursor(True)
    End Sub

    Public Sub MoveCursor(ByVal pos As Integer)
        itsDiveDepthGraph.MoveCursor(pos)
    End Sub

    Public Sub CleanCursor()
        trackCursor.Visible = False
        itsDiveDepthGraph.ShowCursor(False)
    End Sub

    ''' <summary>
    ''' Each cursor move sets Log_Dive_Pointer to the point index and rebuilds the display from that
    ''' sample.
    ''' </summary>
    Public Sub trackCursor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackCursor.ValueChanged
        ShowCursor()
        UDI_Vars.Log_Dive_Pointer = trackCursor.Value
        MoveCursor(UDI_Vars.Log_Dive_Pointer)
        Log_Update_vars()
    End Sub

    ''' <summary>
    ''' Changing the conservatism or altitude selection re-runs the model set-up and refreshes the
    ''' display at once.
    ''' </summary>
    Private Sub Conserv_level_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conserv_level.SelectedIndexChanged
        User_Initial_exe(Me)
        UpdateUdiDisplay()
    End Sub

    Private Sub Altitude_Combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Altitude_Combo.SelectedIndexChanged
        User_Initial_exe(Me)
        UpdateUdiDisplay()
    End Sub

    ''' <summary>
    ''' Oxygen percent becomes the oxygen fraction, and the rest is nitrogen, e.g. 32 gives 0.32 and
    ''' 0.68.
    ''' </summary>
    Private Sub sclEAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sclEAN.Click
        UDI_Vars.Global_EAN = sclEAN.Value
        UDI_Vars.POx2 = sclEAN.Value
        UDI_Vars.FOx2 = UDI_Vars.POx2 / 100
        UDI_Vars.FNy2 = 1 - UDI_Vars.FOx2
        User_Initial_exe(Me)
    End Sub

    Private Sub Check2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.Click
        User_Initial_exe(Me)
    End Sub

    ''' <summary>
    ''' Each time the window is shown again, unsaved dives from before are dropped without asking.
    ''' </summary>
    Private Sub DiveSimulatorWindow_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            itsDivesList.Clear()
            btnSave.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a PC dive header from the model's current surface state: SIT, f0, CNS and nine
    ''' starting compartment pressures. It adds the header to itsDivesList and marks the dive as in
    ''' progress.
    ''' </summary>
    Private Sub StartNextDivePC(ByVal sn As String)
        itsCurrentLogHeaderFile = New DiveSimFilesSystem.LogHeaderFile
        itsCurrentLogHeaderFile.SN = sn
        itsCurrentLogHeaderFile.Dive_Counter = itsDivesList.Count + 1
        ' Keeps the last three digits of the year.
        itsCurrentLogHeaderFile.Year = DateTime.Now.Year Mod 1000
        itsCurrentLogHeaderFile.Month = DateTime.Now.Month
        itsCurrentLogHeaderFile.Date = DateTime.Now.Day
        itsCurrentLogHeaderFile.Hour = DateTime.Now.Hour
        itsCurrentLogHeaderFile.Minute = DateTime.Now.Minute
        itsCurrentLogHeaderFile.Dmax_pre = UDI_Vars.Dmax_pre
        itsCurrentLogHeaderFile.SIT = UDI_Vars.SIT
        ' f0 and the compartment pressures are stored scaled by 4096 and 256, the raw scales that
        ' the device path copies straight from the unit.
        itsCurrentLogHeaderFile.f0_in = Int(4096 * UDI_Vars.f0)
        itsCurrentLogHeaderFile.CNS_in = UDI_Vars.Cns
        itsCurrentLogHeaderFile.Fo2 = CInt(sclEAN.Value)
        itsCurrentLogHeaderFile.Alpha = Altitude_Combo.SelectedIndex
        ' Control bits: deep stops add 1, a fatal error adds 2 and Check2 adds 8, e.g. deep stops
        ' with Check2 give 9.
        Dim n As Integer = 0
        If Check2.Checked Then n = n + 8
        If UDI_Vars.Fatal_Error_flag <> 0 Then n = n + 2
        If Deep_stop_En.Checked Then n = 1 + n
        itsCurrentLogHeaderFile.Eta = n
        itsCurrentLogHeaderFile.Conserv_level = Conserv_level.SelectedIndex
        For n = 0 To 8
            itsCurrentLogHeaderFile.Pn_Start(n) = UDI_Vars.Pn(n) * 256
        Next
        ' One depth sample per 60 s, matching the once-a-minute points added while the dive runs.
        itsCurrentLogHeaderFile.Depth_sampling = 60
        itsDivesList.Add(itsCurrentLogHeaderFile)
        SetDivingState(True)
    End Sub

    ''' <summary>
    ''' Opens a device dive header from the unit's raw registers. The end-of-dive fields are
    ''' pre-filled here and overwritten by FinishCurrentDiveUDI.
    ''' </summary>
    Private Sub StartNextDiveUDI(ByVal sn As String)
        itsCurrentLogHeaderFile = New DiveSimFilesSystem.LogHeaderFile
        itsCurrentLogHeaderFile.SN = sn
        itsCurrentLogHeaderFile.Dive_Counter = itsDivesList.Count + 1
        itsCurrentLogHeaderFile.Year = DateTime.Now.Year Mod 1000
        itsCurrentLogHeaderFile.Month = DateTime.Now.Month
        itsCurrentLogHeaderFile.Date = DateTime.Now.Day
        itsCurrentLogHeaderFile.Hour = DateTime.Now.Hour
        itsCurrentLogHeaderFile.Minute = DateTime.Now.Minute
        itsCurrentLogHeaderFile.Dmax_pre = UDI_Vars.UDI_Dmax_pre
        itsCurrentLogHeaderFile.SIT = UDI_Vars.UDI_SIT
        itsCurrentLogHeaderFile.f0_in = UDI_Vars.UDI_f0
        itsCurrentLogHeaderFile.OUT_in = UDI_Vars.UDI_OTU
        itsCurrentLogHeaderFile.CNS_in = UDI_Vars.UDI_CNS
        itsCurrentLogHeaderFile.Fo2 = UDI_Vars.UDI_fO2
        itsCurrentLogHeaderFile.Alpha = UDI_Vars.UDI_Alpha
        itsCurrentLogHeaderFile.Eta = UDI_Vars.UDI_Dive_Control_Reg
        itsCurrentLogHeaderFile.Conserv_level = Conserv_level.SelectedIndex
        Dim n As Integer
        For n = 0 To 8
            itsCurrentLogHeaderFile.Pn_Start(n) = UDI_Vars.UDI_Pn(n)
        Next
        itsCurrentLogHeaderFile.Dive_timer = UDI_Vars.UDI_Dive_Time
        itsCurrentLogHeaderFile.Depth_sampling = 60
        itsCurrentLogHeaderFile.Dmax = UDI_Vars.UDI_Dmax
        itsCurrentLogHeaderFile.Time2Fly = UDI_Vars.UDI_Time2fly
        itsCurrentLogHeaderFile.CNS_out = UDI_Vars.UDI_CNS
        itsCurrentLogHeaderFile.OUT_out = UDI_Vars.UDI_Total_SIT
        itsCurrentLogHeaderFile.f0_out = UDI_Vars.UDI_f0
        itsCurrentLogHeaderFile.f0_X = UDI_Vars.UDI_Ascent_violation
        itsDivesList.Add(itsCurrentLogHeaderFile)
        SetDivingState(True)
    End Sub

    ''' <summary>
    ''' Closes the PC dive: it puts the surface labels back, restarts the surface-interval counter,
    ''' writes the end values into the header and clears the diving state.
    ''' </summary>
    Public Sub FinishCurrentDivePC()
        Label5.Text = "EAN:"
        lblMaxDepth.Text = sclEAN.Value.ToString & "%"
        Label2.Text = "Net:"
        lblCurTime.Text = "2"
        Label3.Text = "Buddy:"
        lblTimeToSurface.Text = "User1"
        Label10.Text = "SIT"
        pcSit = 0
        tmrPcSit.Enabled = True
        Label6.Visible = True
        Label6.Text = "PO2 Depth:"
        lblCeiling.Visible = True
        lblCeiling.Text = Max_depth_txt.Text
        ' Integer division gives whole sampling periods, e.g. a Dive_Timer of 1830 with sampling
        ' 60 gives 30.
        itsCurrentLogHeaderFile.Dive_timer = UDI_Vars.Dive_Timer \ itsCurrentLogHeaderFile.Depth_sampling
        itsCurrentLogHeaderFile.Dmax = UDI_Vars.Dmax
        itsCurrentLogHeaderFile.Time2Fly = UDI_Vars.Time2fly
        itsCurrentLogHeaderFile.CNS_out = UDI_Vars.Cns
        itsCurrentLogHeaderFile.OUT_out = UDI_Vars.total_sit
        itsCurrentLogHeaderFile.f0_out = Int(4096 * UDI_Vars.f0)
        itsCurrentLogHeaderFile.f0_X = Int(4096 * UDI_Vars.f_depth)
        Dim n As Integer
        For n = 0 To 8
            itsCurrentLogHeaderFile.Pn_End(n) = UDI_Vars.Pn(n) * 256
        Next
        SetDivingState(False)
    End Sub

    ''' <summary>
    ''' Closes the device dive with the unit's final readings. Here max depth is scaled by 1/256
    ''' before it is stored.
    ''' </summary>
    Public Sub FinishCurrentDiveUDI()
        Label5.Text = "EAN:"
        Label2.Text = "Net:"
        lblCurTime.Text = "2"
        Label3.Text = "Buddy:"
        lblTimeToSurface.Text = "User1"
        Label10.Text = "SIT"
        Label6.Visible = True
        Label6.Text = "PO2 Depth:"
        lblCeiling.Visible = True
        lblCeiling.Text = Max_depth_txt.Text
        itsCurrentLogHeaderFile.Dive_timer = UDI_Vars.UDI_Dive_Time
        itsCurrentLogHeaderFile.Dmax = UDI_Vars.UDI_Dmax / 256
        itsCurrentLogHeaderFile.Time2Fly = UDI_Vars.UDI_Time2fly
        itsCurrentLogHeaderFile.CNS_out = UDI_Vars.UDI_CNS
        itsCurrentLogHeaderFile.OUT_out = UDI_Vars.UDI_Total_SIT
        itsCurrentLogHeaderFile.f0_out = UDI_Vars.UDI_f0
        itsCurrentLogHeaderFile.f0_X = UDI_Vars.UDI_Ascent_violation
        Dim n As Integer
        For n = 0 To 8
            itsCurrentLogHeaderFile.Pn_End(n) = UDI_Vars.UDI_Pn(n)
        Next
        SetDivingState(False)
    End Sub

    ''' <summary>
    ''' Keeps the diving indicator and isDivingInProcess in step.
    ''' </summary>
    Public Sub SetDivingState(ByVal is_diving As Boolean)
        PictureDivingInProcess.Visible = is_diving
        isDivingInProcess = is_diving
    End Sub

    ''' <summary>
    ''' Writes every pending dive to the dive database and then clears the list. The target folder
    ''' depends on the mode: PC dives go under a user-given name, device dives under the unit's
    ''' serial number, and in any other mode the previous dbPath is used.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim diveIndex As Integer
        If UDI_Vars.Mode = MODE_PC_SIMULATOR Then
            Dim newName As String
            Dim saveForm As New SavePCSimulationForm
            ' Cancelling the name dialog keeps the pending dives for a later save.
            If saveForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            newName = saveForm.txtNewName.Text
            ' String comparison with Nothing is True for an empty name, so an empty name discards
            ' the pending dives instead of saving them.
            If newName = Nothing Then
                itsDivesList.Clear()
                btnSave.Visible = False
                Exit Sub
            End If
            PRIDEVIO_Database.dbPath = DiveSimFilesSystem.FilesManager.GetPCSimulationsDirectory() & "\" & newName
        End If
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            PRIDEVIO_Database.dbPath = DiveSimFilesSystem.FilesManager.GetUDISimulationsDirectory() & "\" & udiSerialNumber
        End If
        For diveIndex = 0 To itsDivesList.Count - 1
            PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(CType(itsDivesList(diveIndex), DiveSimFilesSystem.LogHeaderFile))
        Next
        itsDivesList.Clear()
        btnSave.Visible = False
        MessageBox.Show("Dive saved successfully")
    End Sub

    ''' <summary>
    ''' Offers to save pending dives. Answering No discards them. On Yes the save handler runs with
    ''' empty arguments, which it never reads, and cancelling its dialog keeps the dives.
    ''' </summary>
    Public Sub Save()
        If itsDivesList.Count > 0 Then
            If MessageBox.Show("There is an unsaved dive!" & vbCr & "Would you like to save it?", "Save a dive", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                btnSave_Click(Nothing, Nothing)
                Exit Sub
            End If
            itsDivesList.Clear()
            btnSave.Visible = False
        End If
    End Sub

    Public Sub SetUDISN(ByVal sn As String)
        udiSerialNumber = sn
    End Sub

    ''' <summary>
    ''' Toggles metres and feet by rewriting the visible text with rounding to whole numbers, e.g.
    ''' 22 m shows as 72 ft and goes back to 22 m. dFactor and the model stay metric.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        isUnitsInFeets = Not isUnitsInFeets
        pictureUnits.Visible = isUnitsInFeets
        pictureDepthFeetsUnits.Visible = isUnitsInFeets
        pictureWaterTempFeetUnits.Visible = isUnitsInFeets
        Dim selIndex As Integer
        If isUnitsInFeets Then
            lblFactor.Text = (dFactor * 328) / 100
            Label010.Text = Math.Round(Val(Label010.Text) * 328 / 100).ToString
            Label020.Text = Math.Round(Val(Label020.Text) * 328 / 100).ToString
            Label030.Text = Math.Round(Val(Label030.Text) * 328 / 100).ToString
            Max_depth_txt.Text = Math.Round(Val(Max_depth_txt.Text) * 328 / 100).ToString
            If Not isDivingInProcess Then
                lblCeiling.Text = Max_depth_txt.Text
            End If
            selIndex = Altitude_Combo.SelectedIndex
            ' The altitude list is rebuilt in the new units and the old index is restored.
            ' Restoring the selection raises SelectedIndexChanged, which re-runs the model set-up.
            Altitude_Combo.Items.Clear()
            Altitude_Combo.Items.Add("0 - 2296 [ft.]")
            Altitude_Combo.Items.Add("2296 - 4920 [ft.]")
            Altitude_Combo.Items.Add("4920 - 7872 [ft.]")
            Altitude_Combo.Items.Add("7872 - 12136 [ft.]")
            Altitude_Combo.SelectedIndex = selIndex
            lblCurDepth.Text = Math.Round(Val(lblCurDepth.Text) * 328 / 100).ToString
            lblMaxDepth.Text = Math.Round(Val(lblMaxDepth.Text) * 328 / 100).ToString
        Else
            lblFactor.Text = dFactor
            Label010.Text = Math.Round(Val(Label010.Text) * 100 / 328).ToString
            Label020.Text = Math.Round(Val(Label020.Text) * 100 / 328).ToString
            Label030.Text = Math.Round(Val(Label030.Text) * 100 / 328).ToString
            Max_depth_txt.Text = Math.Round(Val(Max_depth_txt.Text) * 100 / 328).ToString
            If Not isDivingInProcess Then
                lblCeiling.Text = Max_depth_txt.Text
            End If
            selIndex = Altitude_Combo.SelectedIndex
            Altitude_Combo.Items.Clear()
            Altitude_Combo.Items.Add("0 - 700 [m]")
            Altitude_Combo.Items.Add("700 - 1500 [m]")
            Altitude_Combo.Items.Add("1500 - 2400 [m]")
            Altitude_Combo.Items.Add("2400 - 3700 [m]")
            Altitude_Combo.SelectedIndex = selIndex
            lblCurDepth.Text = Math.Round(Val(lblCurDepth.Text) * 100 / 328).ToString
            lblMaxDepth.Text = Math.Round(Val(lblMaxDepth.Text) * 100 / 328).ToString
        End If
        ' The PO2 display field takes the converted text.
        UDI_Vars.Global_PO2 = Max_depth_txt.Text
    End Sub

    ''' <summary>
    ''' Fahrenheit to Celsius, e.g. 68 gives 20.
    ''' </summary>
    Public Function Tc(ByVal fahrenheit As Double) As Double
        Tc = (5 / 9) * (fahrenheit - 32)
    End Function

    ''' <summary>
    ''' Celsius to Fahrenheit, e.g. 20 gives 68.
    ''' </summary>
    Public Function Tf(ByVal celsius As Double) As Double
        Tf = 1.8 * celsius + 32
    End Function

    ''' <summary>
    ''' Locks or unlocks the dive settings. The gauge-mode masks follow Gauge_Mode_State regardless
    ''' of the enable argument.
    ''' </summary>
    Public Sub EnableDiveConfig(ByVal enable As Boolean)
        Conserv_level.Enabled = enable
        Altitude_Combo.Enabled = enable
        sclEAN.Enabled = enable
        Max_depth_txt.Enabled = enable
        Check2.Enabled = enable
        Deep_stop_En.Enabled = enable
        If UDI_Vars.Gauge_Mode_State = True Then
            MaskComboBox1.Visible = True
            MaskComboBox2.Visible = True
            MaskTextBox1.Visible = True
            MaskTextBox2.Visible = True
            MaskSaltDeepstopmage.Visible = True
        Else
            MaskComboBox1.Visible = False
            MaskComboBox2.Visible = False
            MaskTextBox1.Visible = False
            MaskTextBox2.Visible = False
            MaskSaltDeepstopmage.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the click handler, this also updates the EAN label and the display, so it runs on
    ''' every value change.
    ''' </summary>
    Private Sub sclEAN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sclEAN.ValueChanged
        UDI_Vars.Global_EAN = sclEAN.Value
        UDI_Vars.POx2 = sclEAN.Value
        UDI_Vars.FOx2 = UDI_Vars.POx2 / 100
        UDI_Vars.FNy2 = 1 - UDI_Vars.FOx2
        User_Initial_exe(Me)
        lblMaxDepth.Text = sclEAN.Value.ToString & "%"
        UpdateUdiDisplay()
    End Sub

    Private Sub tmrPcSit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPcSit.Tick
        pcSit = pcSit + 1
    End Sub

    ''' <summary>
    ''' The ceiling label mirrors the PO2 depth text on every edit, including the rewrites made by
    ''' btnChange_Click.
    ''' </summary>
    Private Sub Max_depth_txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Max_depth_txt.TextChanged
        lblCeiling.Text = Max_depth_txt.Text
    End Sub

    ''' <summary>
    ''' The slow-down warning blinks through tmrSlow while the flag is set. Turning it off stops the
    ''' blinking and hides the form, and any error from hiding is ignored.
    ''' </summary>
    Public Sub ShowSlow(ByVal show As Boolean)
        tmrSlow.Enabled = show
        If Not show Then
            Try
                itsSlowForm.Hide()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each tick flips the warning's visibility, which makes it blink. It is positioned relative to
    ''' the parent control each time it is shown.
    ''' </summary>
    Private Sub tmrSlow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSlow.Tick
        If itsSlowForm.Visible Then
            itsSlowForm.Hide()
        Else
            itsSlowForm.Show()
            itsSlowForm.Size = New Size(71, 30)
            itsSlowForm.Left = Me.Parent.Left + 180
            itsSlowForm.Top = Me.Parent.Top + 525
        End If
    End Sub

    Public Sub ShowStopExplain(ByVal show As Boolean, ByVal msg As String)
        If show Then
            itsStopExplainForm.ShowIt(msg)
        Else
            itsStopExplainForm.Hide()
        End If
    End Sub

    Private Sub DisplayService_RGBM()
        itsServiceRGBM.SetParams(Check2.Checked, Altitude_Combo.Text, CInt(sclEAN.Value), Conserv_level.Text, Max_depth_txt.Text, Deep_stop_En.Checked)
        itsServiceRGBM.Show()
    End Sub

    ''' <summary>
    ''' The surface summary values are converted to integers from the Global_* fields.
    ''' </summary>
    Private Sub DisplayService_LastDiveParams()
        itsServiceLastDiveParams.SetParams(CInt(UDI_Vars.Global_SIT), CInt(UDI_Vars.Global_Dive_Time), CInt(UDI_Vars.Global_Time2fly), CInt(UDI_Vars.Global_Dmax), CInt(UDI_Vars.Global_DiveIndex))
        itsServiceLastDiveParams.Show()
    End Sub

    Private Sub DisplayService_DiveParams()
        itsServiceDiveParams.SetParams(CInt(UDI_Vars.Global_TotalDeco_time), CDbl(UDI_Vars.Global_CNS), CInt(UDI_Vars.Global_F0), UDI_Vars.Global_PPO2)
        itsServiceDiveParams.Show()
    End Sub

    ''' <summary>
    ''' Chooses one unit screen in priority order: surface, then a safety or deep stop when the stop
    ''' lies deeper than the ceiling, then no-deco, then deco. It fills that screen from the
    ''' Global_* fields and finally shows any violation marks.
    ''' </summary>
    Public Sub UpdateUdiDisplay()
        ShowSlow(UDI_Vars.Ascent_violation_state)
        If UDI_Vars.Fatal_Error_State = True Then
            ' A fatal error hides the arrows, and each dive screen then shows dashes for time to
            ' surface.
            UDI_Vars.Arrows_state = 0
        End If
        itsUdiControl.SetArrowState(UDI_Vars.Arrows_state, Me)
        ' Gauge mode always shows a dive screen.
        If UDI_Vars.Gauge_Mode_State = True Then
            UDI_Vars.Dive_state = 1
        End If
        If UDI_Vars.Dive_state = 0 Then
            itsUdiControl.ShowNotDive()
            itsUdiControl.itsUdiControl_NotDive.Depth.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Depth)
            itsUdiControl.itsUdiControl_NotDive.EAN.Text = sclEAN.Value.ToString & "%"
            itsUdiControl.itsUdiControl_NotDive.PO2.Text = Max_depth_txt.Text
            itsUdiControl.itsUdiControl_NotDive.SIT.Text = DiveSimFilesSystem.Validator.GetTimeString(CInt(UDI_Vars.Global_SIT))
        ElseIf (UDI_Vars.Safety_Stop_state = 1 Or UDI_Vars.Deep_Stop_state = 1) And Val(UDI_Vars.Global_Safety_Stop_Depth) > Val(UDI_Vars.Global_ceiling_depth) Then
            If UDI_Vars.Safety_Stop_state = 1 Then
                itsUdiControl.ShowSafetyStop()
                itsUdiControl.itsUdiControl_SafetyStop.Depth.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Depth)
                itsUdiControl.itsUdiControl_SafetyStop.DMax.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Dmax)
                itsUdiControl.itsUdiControl_SafetyStop.DiveTime.Text = UDI_Vars.Global_Dive_Time
                If UDI_Vars.Fatal_Error_State = True Then
                    itsUdiControl.itsUdiControl_SafetyStop.SurfTime.Text = "---"
                Else
                    itsUdiControl.itsUdiControl_SafetyStop.SurfTime.Text = UDI_Vars.Global_Time_To_Surf
                End If
                itsUdiControl.itsUdiControl_SafetyStop.SafeTime.Text = UDI_Vars.Global_Safety_Stop_Time
                itsUdiControl.itsUdiControl_SafetyStop.SafeDepth.Text = UDI_Vars.Global_Safety_Stop_Depth
            Else
                itsUdiControl.ShowDeepStop()
                itsUdiControl.itsUdiControl_DeepStop.Depth.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Depth)
                itsUdiControl.itsUdiControl_DeepStop.DMax.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Dmax)
                itsUdiControl.itsUdiControl_DeepStop.DiveTime.Text = UDI_Vars.Global_Dive_Time
                If UDI_Vars.Fatal_Error_State = True Then
                    itsUdiControl.itsUdiControl_DeepStop.SurfTime.Text = "---"
                Else
                    itsUdiControl.itsUdiControl_DeepStop.SurfTime.Text = UDI_Vars.Global_Time_To_Surf
                End If
                itsUdiControl.itsUdiControl_DeepStop.StopTime.Text = UDI_Vars.Global_Safety_Stop_Time
                itsUdiControl.itsUdiControl_DeepStop.StopDepth.Text = UDI_Vars.Global_Safety_Stop_Depth
            End If
        ElseIf UDI_Vars.No_Deco_state = 1 Then
            ' No-deco screen: the no-deco time takes the place of the ceiling and deco time.
            itsUdiControl.ShowStartDive()
            itsUdiControl.itsUdiControl_StartDive.Depth.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Depth)
            itsUdiControl.itsUdiControl_StartDive.DMax.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Dmax)
            itsUdiControl.itsUdiControl_StartDive.DiveTime.Text = UDI_Vars.Global_Dive_Time
            If UDI_Vars.Fatal_Error_State = True Then
                itsUdiControl.itsUdiControl_StartDive.SurfTime.Text = "---"
            Else
                itsUdiControl.itsUdiControl_StartDive.SurfTime.Text = UDI_Vars.Global_Time_To_Surf
            End If
            itsUdiControl.itsUdiControl_StartDive.NoDeco.Text = UDI_Vars.Global_no_deco_time
        Else
            ' Deco screen: ceiling and deco time are shown in place of the no-deco time.
            itsUdiControl.ShowDecoDive()
            itsUdiControl.itsUdiControl_DecoDive.Depth.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Depth)
            itsUdiControl.itsUdiControl_DecoDive.DMax.Text = GetDistanceInCurrentUnits(UDI_Vars.Global_Dmax)
            itsUdiControl.itsUdiControl_DecoDive.DiveTime.Text = UDI_Vars.Global_Dive_Time
            If UDI_Vars.Fatal_Error_State = True Then
                itsUdiControl.itsUdiControl_DecoDive.SurfTime.Text = "---"
            Else
                itsUdiControl.itsUdiControl_DecoDive.SurfTime.Text = UDI_Vars.Global_Time_To_Surf
            End If
            itsUdiControl.itsUdiControl_DecoDive.Ceil.Text = UDI_Vars.Global_ceiling_depth
            itsUdiControl.itsUdiControl_DecoDive.DecoTime.Text = UDI_Vars.Global_deco_time
        End If
        ' The third argument tells the unit control whether the device simulator is active.
        If UDI_Vars.Mode = MODE_UDI_SIMULATOR Then
            ShowDecoViolation(UDI_Vars.Fatal_Error_State, UDI_Vars.PPO2_Error_State, True)
        Else
            ShowDecoViolation(UDI_Vars.Fatal_Error_State, UDI_Vars.PPO2_Error_State, False)
        End If
    End Sub

    ''' <summary>
    ''' Metres pass through unchanged. Feet are rounded to whole units, e.g. "25.4" gives
    ''' Round(83.31) = 83.
    ''' </summary>
    Public Function GetDistanceInCurrentUnits(ByVal value As String) As String
        If Not isUnitsInFeets Then
            GetDistanceInCurrentUnits = value
        Else
            GetDistanceInCurrentUnits = Math.Round(Val(value) * 328 / 100).ToString
        End If
    End Function

    ''' <summary>
    ''' The temperature unit follows the same feet flag as distances, so feet mode means Fahrenheit.
    ''' </summary>
    Public Function GetTemperatureInCurrentUnits(ByVal value As String) As String
        If Not isUnitsInFeets Then
            GetTemperatureInCurrentUnits = value
        Else
            GetTemperatureInCurrentUnits = Tf(Convert.ToDouble(value)).ToString
        End If
    End Function

    Private Sub cmdUdiUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUdiUp.Click
        If Not UDI_Vars.Gauge_Mode_State Then
            DisplayService_RGBM()
        End If
    End Sub

    ''' <summary>
    ''' In a dive this shows the current dive values, and on the surface the last-dive summary.
    ''' Gauge mode shows neither.
    ''' </summary>
    Private Sub cmdUdiDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUdiDown.Click
        If Not UDI_Vars.Gauge_Mode_State Then
            If UDI_Vars.Dive_state = 1 Then
                DisplayService_DiveParams()
            End If
            If UDI_Vars.Dive_state = 0 Then
                DisplayService_LastDiveParams()
            End If
        End If
    End Sub

    Private Sub ShowDecoViolation(ByVal Fatal_Flag As Boolean, ByVal PPO2_Flag As Boolean, ByVal UDISim_Flag As Boolean)
        itsUdiControl.ShowDecoViolation(Fatal_Flag, PPO2_Flag, UDISim_Flag)
    End Sub

    Private Sub MaskSurfaceForGaugeMode(ByVal Gauge_Flag As Boolean)
        itsUdiControl.MaskSurfaceForGaugeMode(Gauge_Flag)
    End Sub

    Private Sub ShowCns80(ByVal v As Boolean)
        itsUdiControl.pictureCns80.Visible = v
    End Sub
End Class
