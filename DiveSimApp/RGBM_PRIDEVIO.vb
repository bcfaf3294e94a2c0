' Runs a nine-compartment decompression model for the dive simulator, both live and by replaying a
' dive log read over a port. Setup calls (User_Initial_exe, RGBM_Const_Load, First_Dive_Reset,
' Dive_Start) fill the shared module-level arrays M0, dM, MM0, dMM, Lamda and Pn. EXE_Next_Sample
' is then called once per sample, with the globals d and d_prev already set; it updates tissue
' loading and runs the no-deco, deco-stop, recommended-stop and CNS routines. Dive_End and
' Dive_Start carry state between repetitive dives through SIT, f0 and Dive_counter. The port
' routines send command bytes, read fixed-size buffers and decode big-endian 16-bit values, and
' the Plot_Log_Dive routines feed the logged depths through the same per-sample path into the Mem_
' arrays.
Imports DiveSimFilesSystem
Imports System.Math

Module RGBM_PRIDEVIO

  ''' <summary>
  ''' When True, Dive_End does not disable the Up and Down buttons and does not open the SIT dialog.
  ''' </summary>
  Public isLoadFromFile As Boolean
  ' M-values at the current depth, filled by EXE_Next_Sample.
  Private M(NUTC) As Double

  ''' <summary>
  ''' Sets Eta from the Check2 box (1 or 0.975) and Alpha from the altitude combo index, where index
  ''' 0 gives 1 and higher indexes give smaller values. Alpha scales the surface pressure term 10 *
  ''' Alpha used everywhere depths become pressures.
  ''' </summary>
  Sub Altitude_init(theDiveSimulatorWindow As DiveSimulatorWindow)

    If theDiveSimulatorWindow.Check2.Checked Then Eta = 1
    If Not theDiveSimulatorWindow.Check2.Checked Then Eta = 0.975
    If theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = 3 Then Alpha = 0.657
    If theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = 2 Then Alpha = 0.766
    If theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = 1 Then Alpha = 0.858
    If theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = 0 Then Alpha = 1

    ' Temperature is passed through the window's Tc conversion only when the window shows feet.
    If theDiveSimulatorWindow.isUnitsInFeets Then
      Temperature = theDiveSimulatorWindow.Tc(Temperature)
    End If

  End Sub


  ''' <summary>
  ''' Loads the nine compartment constants and precomputes Lamda(i) = 0.5^(Time_ratio / Thalf_n(i)),
  ''' the fraction of the tissue-to-ambient gap that remains after one sample. Because Lamda depends
  ''' on Time_ratio, this must run after Time_ratio is set, as First_Dive_Reset and both Plot
  ''' routines do.
  ''' </summary>
  Sub RGBM_Const_Load()

    M0_pridevio = New Object() {36.29, 29.71, 24.66, 19.83, 16.23, 14.1, 12.88, 12.67, 12.54}
    dM_pridevio = New Object() {1.751, 1.654, 1.556, 1.523, 1.409, 1.375, 1.359, 1.343, 1.338}
    Thalf_n_pridevio = New Object() {2.5, 5, 10, 20, 40, 80, 120, 240, 360}

    Nd = 9
    Dim i As Short
    For i = 0 To Nd - 1
      M0(i) = M0_pridevio(i)
      dM(i) = dM_pridevio(i)
      Thalf_n(i) = Thalf_n_pridevio(i)
      ' Worked example with Time_ratio = 1/60 and Thalf 2.5: exp((1/60) * ln 0.5 / 2.5) =
      ' 0.5^(1/150), about 0.99539.
      Lamda(i) = (Math.Exp((Time_ratio * (Math.Log(0.5))) / Thalf_n(i)))
    Next


  End Sub

  ''' <summary>
  ''' Maps the conservatism combo to an oxygen pressure limit and to Cnserv. Index 0 is the most
  ''' permissive (16, 1.1) and index 4 the strictest (14, 0.9). It then derives the gas fractions,
  ''' the oxygen depth limits and the Cnserv-scaled MM0 and dMM.
  ''' </summary>
  Sub User_Initial_exe(theDiveSimulatorWindow As DiveSimulatorWindow)

    If theDiveSimulatorWindow.Conserv_level.SelectedIndex = 4 Then O2_max_Po2 = 14 : Cnserv = 0.9
    If theDiveSimulatorWindow.Conserv_level.SelectedIndex = 3 Then O2_max_Po2 = 14.5 : Cnserv = 0.95
    If theDiveSimulatorWindow.Conserv_level.SelectedIndex = 2 Then O2_max_Po2 = 15 : Cnserv = 1
    If theDiveSimulatorWindow.Conserv_level.SelectedIndex = 1 Then O2_max_Po2 = 15.5 : Cnserv = 1.05
    If theDiveSimulatorWindow.Conserv_level.SelectedIndex = 0 Then O2_max_Po2 = 16 : Cnserv = 1.1

    ' sclEAN holds the oxygen percentage, so 32 becomes fo2 = 0.32.
    fo2 = Convert.ToDouble(theDiveSimulatorWindow.sclEAN.Value / 100)

    Altitude_init(theDiveSimulatorWindow)
    ph = 10 * Alpha

    Dim i As Short

    fN2 = 1 - fo2
    ' Worked example for fo2 0.32, index 2 (limit 15), Alpha 1 and Eta 1: (15 / 0.32 - 10) / 1 =
    ' 36.875, shown as 36.8 after the floor to one decimal.
    O2_Max_depth = ((O2_max_Po2 / fo2) - ph) / Eta

    O2_Min_depth = ((1.6 / fo2) - ph) / Eta

    theDiveSimulatorWindow.Max_depth_txt.Text = Math.Floor(10 * O2_Max_depth) / 10
    theDiveSimulatorWindow.lblCeiling.Text = theDiveSimulatorWindow.Max_depth_txt.Text

    If theDiveSimulatorWindow.isUnitsInFeets Then
      ' Feet are approximated as metres * 328 / 100 and rounded, so 36.8 shows as 121.
      theDiveSimulatorWindow.Max_depth_txt.Text = Math.Round(Val(theDiveSimulatorWindow.Max_depth_txt.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.lblCeiling.Text = theDiveSimulatorWindow.Max_depth_txt.Text
    End If

    ' Each limit is scaled by Cnserv, so a Cnserv below 1 lowers every M-value and shortens the
    ' times derived from it.
    For i = 0 To Nd - 1
      MM0(i) = Cnserv * M0(i)
      dMM(i) = Cnserv * dM(i)
    Next

  End Sub

  ''' <summary>
  ''' Advances the model by one sample at the current d, with d_prev holding the previous sample. It
  ''' handles dive start and end detection, maximum-depth tracking, ascent-rate violations and
  ''' tissue loading. It then calls No_Deco_calc, Deco_Stop_calc and Recommended_Stop_calc in that
  ''' order; the order matters because the recommended stop reads Deco_stop_flag, which
  ''' Deco_Stop_calc has just set.
  ''' </summary>
  Sub EXE_Next_Sample(theDiveSimulatorWindow As DiveSimulatorWindow, EndDive As Boolean)

    ' Procedure for start diving from the surface and between dive during a
    ' repetition dive.

    Dim i As Integer

    If Dive_state = 0 Then

      ' A dive starts on the first sample deeper than 1.8: Start_cnt becomes 1, which already
      ' passes the > 0 test. Any shallower sample clears the count.
      If d > 1.8 Then
        Start_cnt = Start_cnt + 1
        If Start_cnt > 0 Then Dive_state = 1
      Else
        Start_cnt = 0
      End If
    End If

    If Dive_state = 1 Then
      Dive_Timer = Dive_Timer + 1

      For i = 0 To Nd - 1
        ' M(i) is the compartment limit at depth d, growing linearly from MM0 at the surface with
        ' slope dMM.
        M(i) = MM0(i) + (d * dMM(i))
      Next

      If Dmax < d Then
        Dmax = d
        ' A repetitive dive that goes past the previous dive's maximum recomputes the reduced
        ' limits through Deeper_Dive_Update. This repeats each time Dmax grows further.
        If Dmax_pre < Dmax And Dive_counter > 0 Then Call Deeper_Dive_Update()
      End If

      ' Descending keeps the recommended stop in state 0, so Recommended_Stop_calc keeps
      ' re-deriving it. The first sample that is not deeper arms state 2, but only once the
      ' maximum exceeds 6.
      If Dmax_Recommended < d Then
        Dmax_Recommended = d
        Recommended_Stop_state = 0
      Else
        If Recommended_Stop_state = 0 And Dmax_Recommended > 6 Then Recommended_Stop_state = 2
      End If

      ' Ascent is positive when d decreased since the previous sample.
      Ascent = d_prev - d

      If Ascent > Max_Ascent_rate Then
        Ascent_index = Ascent_index + 1
        If Ascent_max < Ascent Then Ascent_max = Ascent
      Else
        Ascent_index = 0
        Ascent_max = 0
      End If

      ' Ten consecutive samples over Max_Ascent_rate count as one violation. Ascent_av takes the
      ' first peak and afterwards averages the old value with each new peak; for example, peaks
      ' 0.3 then 0.5 give 0.4. The counter then restarts.
      If Ascent_index >= 10 Then
        If Ascent_violation = 0 Then Ascent_av = Ascent_max
        If Not Ascent_violation = 0 Then Ascent_av = (Ascent_av + Ascent_max) / 2
        Ascent_violation = Ascent_violation + 1
        Ascent_index = 0
      End If

      ' Ambient inert-gas pressure at d, where 10 * Alpha is the surface term; for example fN2
      ' 0.68 at 20 with Alpha 1 gives 0.68 * 30 = 20.4.
      Pa = fN2 * (d + (10 * Alpha))

      For i = 0 To Nd - 1
        ' Exponential step toward Pa: the gap Pn - Pa shrinks by the factor Lamda each sample.
        ' P_int keeps the same value in fixed point, scaled by 256.
        Pn(i) = Pa + ((Pn(i) - Pa) * Lamda(i))
        P_int(i) = Int(Pn(i) * 256)
      Next

      Call No_Deco_calc()
      Call Deco_Stop_calc()

      Call Recommended_Stop_calc(theDiveSimulatorWindow)

      ' With any Time_ratio other than 1/60, the counter is forced to 15, so the CNS update runs
      ' every sample. At 1/60 the counter starts at 0 from Dive_Start, so the update first runs on
      ' the sixteenth call and then every fifteenth call.
      If Time_ratio <> 1 / 60 Then Otu_Cns_smpling = 15

      If Otu_Cns_smpling = 15 Then
        ' Do not run very time due little calculation time
        Call Calc_Otu_Cns()
        Otu_Cns_smpling = 0
      End If

      Otu_Cns_smpling = Otu_Cns_smpling + 1
      Dive_Time_save = Int(Dive_Timer / 60)

      ' Surfacing needs more than 150 consecutive samples shallower than 1. EndDive sets the
      ' counter to 200 so that the dive ends on that same sample. Dive_End runs before
      ' Time2fly_Text is copied, because Dive_End recomputes it.
      If d < 1 Then
        If EndDive Then
          End_cnt = 200
        Else
          End_cnt = End_cnt + 1
        End If

        If End_cnt > 150 Then
          End_cnt = 0
          Dive_state = 0
          Call Dive_End(theDiveSimulatorWindow)
          Global_Time2fly = Time2fly_Text
          Call SoundCaution()
        End If

      Else
        End_cnt = 0
      End If

    Else
      End_cnt = 0

    End If

  End Sub

  ''' <summary>
  ''' Adds one CNS increment for the current oxygen pressure. Below 0.5 nothing is added, and at 3
  ''' or more Cns is set to 100. The per-run increment is 100 / Carg at Time_ratio 1 and 25 / Carg
  ''' otherwise, which matches the every-fifteenth-call sampling at 1/60.
  ''' </summary>
  Private Sub Calc_Otu_Cns()

    Otu = 0

    PPo2 = fo2 * (d + (10 * Alpha)) / 10

    If PPo2 > 0.5 Then
      If PPo2 < 3 Then
        ' Worked example for fo2 0.32 at d 30 with Alpha 1: PPo2 = 1.28, Carg = 4160 *
        ' exp(-3.5456), about 120, so each run adds 25 / 120, about 0.21.
        Carg = 4160 * Math.Exp(-2.77 * PPo2)
        If Time_ratio = 1 Then
          Carg = 100 / Carg
        Else
          Carg = 25 / Carg
        End If

        Cns = Cns + Carg
      Else
        Cns = 100
      End If
    End If

  End Sub

  ''' <summary>
  ''' A small state machine for the optional stop. In state 0 the stop depth is derived from the
  ''' running maximum. State 2 is armed and waits for the diver to come within 3 of the stop. State
  ''' 1 counts the stop time down while no deco stop is active. Each completed or broken stop moves
  ''' to a stop at half the depth, until it falls below 3.
  ''' </summary>
  Private Sub Recommended_Stop_calc(theDiveSimulatorWindow As DiveSimulatorWindow)

    Dim Recommended_Error_state As Integer

    Recommended_Error_state = 0

    If Recommended_Stop_state = 0 Then
      ' Worked example with Alpha 1: a maximum of 40 gives Int(50 / 2 / 3) * 3 = 24. That deep
      ' stop is kept only past 30 with deep stops enabled; otherwise the stop becomes 3 for 195
      ' seconds.
      Recommended_stop = Int(((Dmax_Recommended) + (10 * Alpha)) / 2 / 3) * 3

      If Dmax_Recommended > 7 Then

        If Dmax_Recommended > 30 And theDiveSimulatorWindow.Deep_stop_En.Checked Then
          Recommended_stop_cnt = 1
          Recommended_stop_time = 75
        Else
          Recommended_stop = 3
          Recommended_stop_cnt = 3
          Recommended_stop_time = 195
        End If

      Else
        Recommended_Error_cnt = 0
        Recommended_stop = 0
        Recommended_stop_cnt = 0
        Recommended_stop_time = 0
      End If

    Else
      If Recommended_stop >= 3 And Recommended_stop + 3 > d And Recommended_Stop_state = 2 Then Recommended_Stop_state = 1
      If Deco_stop_flag = 0 And Recommended_Stop_state = 1 Then

        ' The countdown subtracts 60 * Time_ratio per sample, which is 1 at Time_ratio 1/60, so
        ' the stored times act as seconds.
        If Recommended_stop + 3 > d Then Recommended_stop_time = Recommended_stop_time - 60 * Time_ratio
        If Recommended_stop_time <= 0 Then Recommended_Error_state = 1

        If Recommended_stop > d Then
          ' Time spent shallower than the stop accumulates. Once more than 60 has built up, or
          ' once d goes more than 2 above the stop, the stop is treated as over.
          Recommended_Error_cnt = Recommended_Error_cnt + 60 * Time_ratio
        Else
          Recommended_Error_cnt = 0
        End If

      End If

      If Recommended_Error_cnt > 60 Or Recommended_stop - 2 > d Then Recommended_Error_state = 1

      If Recommended_Error_state = 1 Then
        Recommended_Stop_state = 2
        Recommended_stop_cnt = Recommended_stop_cnt + 1
        Recommended_stop_time = Recommended_stop_cnt * 60 + 15
        ' Worked progression: stop 24 with count 1 becomes stop 12 with 2 * 60 + 15 = 135. Next it
        ' becomes Int(12 / 6) * 3 = 6, which is below 7.5 and so becomes 3 with count 3 and 195.
        ' After that, 0 resets everything.
        Recommended_stop = Int((Recommended_stop) / 2 / 3) * 3
        If Recommended_stop < 7.5 Then
          If Recommended_stop > 2.5 Then
            Recommended_stop_cnt = 3
            Recommended_stop_time = Recommended_stop_cnt * 60 + 15
            Recommended_stop = 3
          Else
            Recommended_stop_cnt = 0
            Recommended_stop_time = 0
            Recommended_stop = 0
            Recommended_Stop_state = 0
            ' Setting Dmax_Recommended to 6 keeps EXE_Next_Sample from re-arming state 2, because
            ' that needs a maximum above 6.
            Dmax_Recommended = 6
          End If
        End If
      End If
    End If

    ' While either error state is set, no recommended stop is shown.
    If Fatal_Error_State Or PPO2_Error_State Then
      Recommended_stop_cnt = 0
      Recommended_stop_time = 0
      Recommended_stop = 0
      Recommended_Stop_state = 0
    End If

  End Sub

  ''' <summary>
  ''' For each compartment it finds the time until Pn reaches MM0 at the current ambient Pa. The
  ''' smallest time over all compartments, capped at 500, becomes no_deco_time. A compartment
  ''' already at or above MM0 gives 0, and one whose MM0 is not below Pa never reaches it and gives
  ''' 500.
  ''' </summary>
  Private Sub No_Deco_calc()

    no_deco_time = 500

    For i As Short = 0 To Nd - 1

      If MM0(i) <= Pn(i) Then
        Tend = 0

      ElseIf MM0(i) >= Pa Then
        Tend = 500

      Else
        ' Both differences are negative here, so Var is above 1 and the log is positive. Worked
        ' example: Pn 7.9, Pa 23.7, MM0 12.54, Thalf 360 gives ln(15.8 / 11.16) * 360 / 0.693,
        ' about 181, in the half-time unit.
        Var = (Pn(i) - Pa) / (MM0(i) - Pa)
        Tend = ((Math.Log(Var)) * Thalf_n(i)) / (0.693)

      End If
      If Tend < no_deco_time Then no_deco_time = Tend
    Next

  End Sub

  ''' <summary>
  ''' Full reset for a new dive series: clears the counters and errors, restores the per-sample
  ''' Time_ratio of 1/60, reloads the constants and sets every Pn to Ps = 7.9 * Alpha. The loop then
  ''' sets MM0 and dMM to the unscaled M0 and dM, replacing the Cnserv-scaled values that
  ''' User_Initial_exe produced.
  ''' </summary>
  Sub First_Dive_Reset(theDiveSimulatorWindow As DiveSimulatorWindow)
    Dive_counter = 0
    Fatal_Error_State = False
    PPO2_Error_State = False

    Call User_Initial_exe(theDiveSimulatorWindow)

    Temperature = 24 ' Degree C

    Time_ratio = 1 / 60

    Call RGBM_Const_Load()

    Ps = 7.9 * Alpha

    For i As Short = 0 To Nd - 1
      Pn(i) = Ps
      MM0(i) = M0(i)
      dMM(i) = dM(i)
    Next

    SIT = 0
    total_sit = 0
    Dmax_pre = 0
    Otu = 0
    Cns = 0

    ' For RGBM model
    f0 = 1

  End Sub

  ''' <summary>
  ''' Finishes a dive: computes time to fly, stops the window timer, counts the dive and stores its
  ''' maximum in Dmax_pre for the next dive's depth factor. It also stores X from the average
  ''' violating ascent rate and, unless replaying a file, opens the surface interval dialog.
  ''' </summary>
  Sub Dive_End(theDiveSimulatorWindow As DiveSimulatorWindow)

    Call TIME_TO_FLY_CALC()

    theDiveSimulatorWindow.tmrTime.Enabled = False
    Dive_counter = Dive_counter + 1
    Global_DiveIndex = Dive_counter
    Dmax_pre = Dmax

    If Ascent_violation > 0 Then
      ' Worked example: Ascent_av 0.25 gives 0.05 * ln(15 / 10) / 6, about 0.0034. Dive_Start
      ' multiplies X by the violation count.
      X = 0.05 * Math.Log(Math.Abs(Ascent_av * 60) / 10) * (1 / 6)
    Else
      X = 0
    End If

    ' Enable SIT input
    ShowEnterSIT = True

    ' Disable UP/DOWN keys
    Dive_state = 0 ' For check the enable/disable

    Global_SIT = 0

    If Not isLoadFromFile Then
      theDiveSimulatorWindow.cmdDown.Enabled = False
      theDiveSimulatorWindow.cmdUp.Enabled = False

      Dim mySITDialog As New SITDialog
      mySITDialog.SetItsDiveSimulationWindow(theDiveSimulatorWindow)
      mySITDialog.Show()
      mySITDialog.Left = theDiveSimulatorWindow.Parent.Left
      mySITDialog.Top = theDiveSimulatorWindow.Parent.Top
    End If

  End Sub

  ''' <summary>
  ''' Prepares a new dive. On a repetitive dive it off-gasses the tissues over SIT and reduces the
  ''' fast-compartment limits through f0, which is built from the surface interval, the total
  ''' surface time and any ascent violations. On a first dive the Cnserv-scaled limits are used
  ''' unchanged. Both paths then clear the per-dive counters and the depth graph.
  ''' </summary>
  Sub Dive_Start(theDiveSimulatorWindow As DiveSimulatorWindow)

    Call User_Initial_exe(theDiveSimulatorWindow)

    Pa0 = fN2 * 10 * Alpha

    Dim i As Short

    If Dive_counter > 0 Then
      ' A surface interval above 2880 starts a fresh series with the same steps as
      ' First_Dive_Reset.
      If SIT > 2880 Then
        Dive_counter = 0
        Fatal_Error_State = False
        PPO2_Error_State = False

        Call User_Initial_exe(theDiveSimulatorWindow)

        Temperature = 24 ' Degree C

        Time_ratio = 1 / 60

        Call RGBM_Const_Load()

        Ps = 7.9 * Alpha

        For i = 0 To Nd - 1
          Pn(i) = Ps
          MM0(i) = M0(i)
          dMM(i) = dM(i)
        Next

        SIT = 0
        total_sit = 0
        Dmax_pre = 0
        Otu = 0
        Cns = 0

        ' For RGBM model
        f0 = 1
      End If

      If Ascent_violation > 0 Then
        X = 0.05 * Math.Log(Math.Abs(Ascent_av * 60) / 10) * (1 / 6)
      Else
        X = 0
      End If

      erp = 60
      total_sit = total_sit + SIT
      SIT_tmp = SIT
      ' Time to fly shrinks by the surface interval and never goes below 0.
      Time2fly = Time2fly - SIT
      If Time2fly < 0 Then Time2fly = 0
      Time2fly_Text = Int(Time2fly)

      ' f_sit dips to its lowest point near SIT = erp and recovers toward 1 on either side. Worked
      ' example without violations: SIT 180 gives 1 - 0.45 * exp(-1), about 0.8345, truncated to
      ' 0.83.
      f_sit = 1 - 0.45 * (1 + (Ascent_violation * X)) * Math.Exp(-(((SIT - erp) / (2 * erp)) * (SIT - erp) / (2 * erp)))
      f_sit = Int(f_sit * 100) / 100

      ' Worked example: total_sit 180 gives 0.7 + 0.3 * exp(-0.125), about 0.9648, truncated to
      ' 0.96. A single interval of 1080 or more fixes the factor at 1.
      If SIT < 1080 Then f_total_sit = 0.7 + 0.3 * Math.Exp(-total_sit / 1440) Else f_total_sit = 1
      If SIT < 1080 Then f_total_sit = Int(f_total_sit * 100) / 100 Else f_total_sit = 1

      ' With the values above, f0 = 0.45 * 0.83 + 0.3 + 0.25 * 0.96 = 0.9135, which is truncated
      ' to 0.913.
      f0 = ((0.45 * f_sit) + (0.3) + (0.25 * f_total_sit))
      f0 = Int(f0 * 1000) / 1000

      For i = 0 To Nd - 1

        ' norm rises linearly from f0 toward 1 as the half-time grows and reaches 1 at 80, so only
        ' compartments up to 80 are reduced. For Thalf 10 and f0 0.913, norm is 0.087 * 10 / 80 +
        ' 0.913, about 0.924.
        If Thalf_n(i) <= 80 Then
          norm = (((1 - f0) * Thalf_n(i)) / 80) + f0
        Else
          norm = 1
        End If

        ' Blends the Cnserv-scaled limit toward Ps by 1 - norm, which pulls the reduced limits
        ' down toward the starting tissue value.
        MM0(i) = (norm * Cnserv * M0(i)) + ((1 - norm) * Ps)

        dMM(i) = (norm * Cnserv * dM(i)) + (0.79 * (1 - norm))

        ' Surface off-gassing over the whole interval in one exponential step toward Ps.
        Pn(i) = Ps + ((Pn(i) - Ps) * Math.Exp(-(0.693 / Thalf_n(i)) * SIT))

      Next

      If SIT < 450 Then
        ' CNS halves roughly every 90 of SIT, because 0.0077 * 90 is about 0.693. From 450 on it
        ' is cleared.
        Cns = Cns * Math.Exp(-0.007699999999999999 * SIT)
      Else
        Cns = 0
      End If
    Else
      total_sit = 0 : f0 = 1 : f_sit = 1 : f_total_sit = 1 : f_depth = 1

      For i = 0 To Nd - 1
        MM0(i) = M0(i) * Cnserv
        dMM(i) = dM(i) * Cnserv
        Pn(i) = Ps
      Next
    End If

    SIT = 0
    Dmax = 0
    Dmax_Recommended = 0
    Dive_Timer = 0
    Ascent_violation = 0
    Otu_Cns_smpling = 0
    Recommended_Stop_state = 0
    Deco_stop_flag = 0
    Deco_stop_flag_del = 0
    Ceiling_Depth_text = 0
    Time2fly_tissue = 0

    ' The graph starts from a single 0 point.
    theDiveSimulatorWindow.itsDiveDepthGraph.Clear()
    theDiveSimulatorWindow.itsDiveDepthGraph.Add(0)

    ShowEnterSIT = False

  End Sub

  ''' <summary>
  ''' Sets up the surface-interval factors before a logged dive is replayed. Unlike Dive_Start it
  ''' ignores ascent violations (X = 0) and takes f_depth from the logged Log_F0_X, scaled by 4096.
  ''' It does not recompute f0, which Log_Dive_Init has already taken from the log.
  ''' </summary>
  Sub Log_Dive_Start(theDiveSimulatorWindow As DiveSimulatorWindow)

    If Dive_counter > 0 Then

      X = 0

      'Special case for first point 
      f_depth = Log_F0_X / 4096

      erp = 60
      f_sit = 1 - 0.45 * Math.Exp(-(((SIT - erp) / (2 * erp)) * (SIT - erp) / (2 * erp)))
      f_sit = Int(f_sit * 100) / 100

      If SIT < 1080 Then f_total_sit = 0.7 + 0.3 * Math.Exp((-total_sit) / 1440) Else f_total_sit = 1
      If SIT < 1080 Then f_total_sit = Int(f_total_sit * 100) / 100 Else f_total_sit = 1

    Else
      total_sit = 0 : f0 = 1 : f_sit = 1 : f_total_sit = 1 : f_depth = 1
    End If
  End Sub

  ''' <summary>
  ''' Worked example: f_sit 0.83, previous maximum 20 and new maximum 30 give f_depth = 0.83 + 0.17
  ''' * exp(-1/3), about 0.952. Going deeper than before raises the factor toward 1. The limits are
  ''' then rebuilt with the same blend as Dive_Start.
  ''' </summary>
  Private Sub Deeper_Dive_Update()

    f_depth = f_sit + (1 - f_sit) * Math.Exp((Dmax_pre - Dmax) / Dmax)
    f0 = ((0.45 * f_sit) + (0.3 * f_depth) + (0.25 * f_total_sit))

    For i As Short = 0 To Nd - 1
      If Thalf_n(i) <= 80 Then
        norm = (((1 - f0) * Thalf_n(i)) / 80) + f0
      Else
        norm = 1
      End If

      MM0(i) = (norm * Cnserv * M0(i)) + ((1 - norm) * Ps)
      dMM(i) = (norm * Cnserv * dM(i)) + (0.79 * (1 - norm))

    Next

  End Sub

  ''' <summary>
  ''' Finds the deepest ceiling over all compartments, that is, the depth where MM0 + depth * dMM
  ''' equals Pn. It rounds the ceiling to 3 steps and latches it in Deco_stop_flag once the diver is
  ''' within 3 of it. It then computes the time to reach the next shallower stop and the time to
  ''' reach 3.
  ''' </summary>
  Private Sub Deco_Stop_calc()


    Pa_ceil = fN2 * (Ceiling_Depth + (10 * Alpha))
    Pa_ceil0 = fN2 * (3 + (10 * Alpha))
    ' While the flag is set the ceiling stays fixed and is not recomputed; it moves only through
    ' the step-up at the end.
    If Deco_stop_flag = 0 Then
      Ceiling_Depth_tmp = 0

      For i As Short = 0 To Nd - 1

        If (Pa_ceil > Pn(i)) Then
          d_tmp = 0
        Else
          d_tmp = (Pn(i) - MM0(i)) / dMM(i)
        End If

        If (Ceiling_Depth_tmp < d_tmp) Then Ceiling_Depth_tmp = d_tmp
      Next

      If (Ceiling_Depth_tmp > 0) Then
        If Ceiling_Depth_tmp < 3 Then
          Ceiling_Depth_tmp = 3
        Else
          ' Rounding always moves up one step past the raw value, even on exact multiples: 4.2
          ' gives Int(7.2 / 3) * 3 = 6, and 6.0 gives 9. Any ceiling below 3 becomes 3.
          Ceiling_Depth_tmp = Int((Ceiling_Depth_tmp + 3) / 3) * 3
        End If
        Ceiling_Depth_text = Ceiling_Depth_tmp
      End If

      Ceiling_Depth = Ceiling_Depth_tmp

      If (Ceiling_Depth_tmp + 3) > d Then
        Deco_stop_flag = 1
        Ceiling_Depth_3 = Ceiling_Depth - 3
      End If
    End If

    Deco_stop_time = 0
    Total_Deco_stop_time = 0

    If Ceiling_Depth >= 3 Then

      d3 = Ceiling_Depth - 3

      For i As Short = 0 To Nd - 1

        Tend = 0

        ' Mdeco is the limit at the next stop up, and the time is how long it takes Pn to drop to
        ' Mdeco at the ambient of the current ceiling. The time is multiplied by 60 and rounded.
        Mdeco(i) = MM0(i) + (d3 * dMM(i))

        If Pn(i) > Pa_ceil And Mdeco(i) > Pa_ceil Then
          Var = (Pn(i) - Pa_ceil) / (Mdeco(i) - Pa_ceil)
          Tend = ((Math.Log(Var)) * Thalf_n(i)) / (0.693)
          Tend = Math.Round(Tend * 60)
        End If

        If Tend > Deco_stop_time Then Deco_stop_time = Tend

        ' Tend keeps its value from the stop-time test when this condition fails, so the total can
        ' pick up that value.
        If Pn(i) > Pa_ceil0 And MM0(i) > Pa_ceil0 Then
          Var = (Pn(i) - Pa_ceil0) / (MM0(i) - Pa_ceil0)
          Tend = ((Math.Log(Var)) * Thalf_n(i)) / (0.693)
          Tend = Math.Round(Tend * 60)
        End If

        If Tend > Total_Deco_stop_time Then Total_Deco_stop_time = Tend

      Next

    End If

    ' Ceiling division to whole units: 61 gives 2 and 0 gives 0.
    Total_Deco_T_text = Int(((Total_Deco_stop_time) + 59) / 60)
    Deco_T_text = Int(((Deco_stop_time) + 59) / 60)

    ' Once the stop time reaches 0, the latch is released and the ceiling moves up 3, so the next
    ' sample recomputes it.
    If (Deco_stop_flag = 1) AndAlso (Deco_stop_time = 0) Then
      Deco_stop_flag = 0
      Ceiling_Depth = Ceiling_Depth - 3
    End If
    If (Fatal_Error_State Or PPO2_Error_State) Then
      Deco_stop_flag = 0
      Ceiling_Depth = 0
    End If

  End Sub

  ''' <summary>
  ''' For each compartment it finds the time for Pn to fall to 0.737 * MM0 above Pss. Every
  ''' compartment uses twice the half-time of compartment 8. The longest time is rounded into
  ''' Time2fly, and the compartment that sets it is stored 1-based in Time2fly_tissue. Compartments
  ''' already below the target, or with a zero denominator, give 0.
  ''' </summary>
  Private Sub TIME_TO_FLY_CALC()
    Airplane_alpha = 0.737
    Time2fly = 0

    Pss = 7.9 * Alpha

    For i As Short = 0 To Nd - 1
      Den = (MM0(i) * Airplane_alpha) - Pss
      num = (Pn(i) - Pss)

      If (num < Den) Or (0 = Den) Then
        Tend = 0
      Else
        Var = num / Den
        ' Dividing by ln 0.5 and negating makes this ln(Var) * 2 * Thalf_n(8) / 0.693.
        Tend = (-1 * (Math.Log(Var)) * 2 * Thalf_n(8)) / (Math.Log(0.5))
      End If
      If (Tend > Time2fly) Then
        Time2fly = Math.Round(Tend)
        Time2fly_tissue = i + 1
      End If
    Next

    Time2fly_Text = Int(Time2fly)

  End Sub

  ''' <summary>
  ''' Clears the live-simulation counters and calls Dive_Start. Ascent_av and Dmax_pre are reset
  ''' after that call, so Dive_Start still sees their earlier values.
  ''' </summary>
  Sub Init_Simulator(theDiveSimulatorWindow As DiveSimulatorWindow)

    Norm_Min = 30
    Time_scal = Norm_Min
    d = 0
    Deco_Stop_state = 0
    Deep_Stop_state = 0
    Safety_Stop_state = 0
    No_Deco_state = 1
    Minutes_cnt = 0
    Second_cnt = 0
    index = 0
    Call Dive_Start(theDiveSimulatorWindow)
    Ascent_av = 0
    Dmax_pre = 0

  End Sub


  ''' <summary>
  ''' Sends the header command and then four read commands, copying 200 of the bytes returned each
  ''' time. This fills 800 bytes; the array's last element stays 0.
  ''' </summary>
  Public Function ReadHeaderLog() As Byte()

    Dim m, cnt, i As Integer
    Dim Header(800) As Byte '  1 + 200*4
    Dim tmp As Byte()

    OpenPort()
    
    SendChar_FT(HeaderCmd)
    cnt = 0
    For m = 1 To 4
      SendChar_FT(Read_Header_Log_cmd)
      tmp = myFT_Read_Bytes(128 + 72)
      For i = 0 To 199
        Header(cnt) = tmp(i)
        cnt = cnt + 1
      Next
    Next

    ClosePort()

    Return Header

  End Function

  ''' <summary>
  ''' Selects a sector and an address on the device, reads 10 blocks of 250 bytes, and decodes a
  ''' fixed layout into the Log_ globals. Single bytes come first, and 16-bit values are read
  ''' through Log_Str2Int. Nine start and nine end compartment values sit at 19 and 50, and depth
  ''' samples start at 68. Returns False, with Log_Dive_Empty set, when the first byte is &amp;HFF.
  ''' </summary>
  Function ReadLastDive_Val(ByRef Sector_index As Short, ByRef Dive_index_At_Sector As Short) As Boolean

    Dim m, cnt, i As Integer
    Dim LastDive(2600) As Byte
    Dim tmp As Byte()

    OpenPort()

    SendChar_FT(HeaderCmd)
    SendChar_FT(Set_Read_Sector_cmd)
    SendChar_FT(Sector_index)
    SendChar_FT(HeaderCmd)
    SendChar_FT(Set_Read_Address_cmd)
    SendChar_FT(Dive_index_At_Sector)
    SendChar_FT(HeaderCmd)

    cnt = 0
    For m = 1 To 10
      SendChar_FT(Read_Dive_DataLog_cmd)
      tmp = myFT_Read_Bytes(125 * 2)
      For i = 0 To 249
        LastDive(cnt) = tmp(i)
        cnt = cnt + 1
      Next
    Next

    ClosePort()

    Dim OffsetIndex As Short

    Log_Dive_number = LastDive(0)

    If Log_Dive_number = &HFF Then
      Log_Dive_Empty = True
      Return False
    Else
      Log_Dive_Empty = False
    End If

    Log_Dive_number = Log_Dive_number + 1
    Log_Year = LastDive(1)
    Log_Month = LastDive(2)
    Log_Date = LastDive(3)
    Log_hour = LastDive(4)
    Log_Minute = LastDive(5)

    ' This byte is halved here. Plot_Log_Dive_PC later also divides Dmax_pre by 256, and
    ' Plot_Log_Dive_UDI does not.
    Log_Dmax_pre = LastDive(6) / 2

    OffsetIndex = 7
    Log_SIT = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 9
    Log_F0_in = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 11
    Log_OTU_in = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 13
    Log_CNS_in = Log_Str2Int(LastDive, OffsetIndex)
    Log_Fo2 = LastDive(15)
    Log_Alpha = LastDive(16)
    Log_Eta = LastDive(17)
    Log_Model = LastDive(18)

    For i = 0 To 8
      OffsetIndex = 19 + (2 * i)
      Log_Start_Pn(i) = Log_Str2Int(LastDive, OffsetIndex)
      ' Compartment pressures are fixed point with 256 units per 1.
      Log_Start_Pnd(i) = Log_Start_Pn(i) / 256
    Next

    Log_Dive_Time = LastDive(37)
    Log_Depth_sampling = LastDive(38)
    Log_Dmax = LastDive(39)

    OffsetIndex = 40
    Log_Time2Fly = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 42
    Log_CNS_out = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 44
    Log_Total_SIT = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 46
    Log_F0_out = Log_Str2Int(LastDive, OffsetIndex)

    OffsetIndex = 48
    Log_F0_X = Log_Str2Int(LastDive, OffsetIndex)


    For i = 0 To 8
      OffsetIndex = 50 + (2 * i)
      Log_End_Pn(i) = Log_Str2Int(LastDive, OffsetIndex)
      Log_End_Pnd(i) = Log_End_Pn(i) / 256
    Next

    ' The point count is the dive time times 60, divided by the sampling interval. The loop reads
    ' one extra point at that index, and the element after it is set to 0 as a closing surface
    ' point.
    Log_Depth_No_points = (Log_Dive_Time * 60) / Log_Depth_sampling

    For i = 0 To Log_Depth_No_points
      OffsetIndex = 68 + (2 * i)
      Log_Depth(i) = Log_Str2Int(LastDive, OffsetIndex) / 256
    Next i

    Log_Depth(Log_Depth_No_points + 1) = 0
    Return True

  End Function

  ''' <summary>
  ''' Reads a big-endian signed 16-bit value that starts at byte Offset. Worked example: bytes FF FE
  ''' give 65534, then 65535 - 65534 = 1, and -(1 + 1) = -2.
  ''' </summary>
  Function Log_Str2Int(ByRef Byte_in As Byte(), ByRef Offset As Short) As Integer

    Dim Val_u As Integer, Val_s As Integer

    Val_u = Byte_in(Offset)

    Val_u = Val_u * 256
    Val_u = Val_u + Byte_in(Offset + 1)

    If Val_u > 32767 Then

      Val_u = 65535 - Val_u
      Val_s = -1 * (Val_u + 1)
      Return Val_s

    Else
      Return Val_u
    End If

  End Function

  ''' <summary>
  ''' Like Log_Str2Int, but Offset counts 16-bit words after one leading byte: word 0 is bytes 1 and
  ''' 2, and word 5 is bytes 11 and 12.
  ''' </summary>
  Function Bytes2Int(ByRef Byte_in As Byte(), ByRef Offset As Short) As Integer

    Dim Val_u As Integer, Val_s As Integer

    Dim ByteIndex As Short = (Offset * 2) + 1

    Val_u = Byte_in(ByteIndex)

    Val_u = Val_u * 256
    Val_u = Val_u + Byte_in(ByteIndex + 1)

    If Val_u > 32767 Then

      Val_u = 65535 - Val_u
      Val_s = -1 * (Val_u + 1)
      Return Val_s
    Else
      Return Val_u
    End If

  End Function


  Function ReadParameters(theDiveSimulatorWindow As DiveSimulatorWindow) As Boolean

    Dim Buffer As Byte(), i As Short

    ' Event_Status is set to 1 before the port exchange. After the exchange, a value of 2, 3 or 4
    ' replays the Up, Down or Level click on the window, and the value is then cleared.
    Event_Status = 1

    OpenPort()

    SendChar_FT(HeaderCmd)
    myFT_Write_Byte(ReadParametersCmd)
    Buffer = myFT_Read_Bytes(85)

    ClosePort()

    If Event_Status = 2 Then
      Event_Status = 0
      theDiveSimulatorWindow.cmdUp_Click(theDiveSimulatorWindow.cmdUp, New System.EventArgs())
    End If

    If Event_Status = 3 Then
      Event_Status = 0
      theDiveSimulatorWindow.cmdDown_Click(theDiveSimulatorWindow.cmdDown, New System.EventArgs())
    End If


    If Event_Status = 4 Then
      Event_Status = 0
      theDiveSimulatorWindow.cmdLevel_Click(theDiveSimulatorWindow.cmdLevel, New System.EventArgs())
    End If


    Event_Status = 0


    i = 0
    ' The words are decoded by fixed position. Words 8 to 16 hold the compartment pressures and
    ' words 17 to 25 hold MM0, both in 1/256 units.
    UDI_Depth = Bytes2Int(Buffer, i)
    i = 1
    UDI_Dmax = Bytes2Int(Buffer, i)
    i = 2
    UDI_Dive_Time = Bytes2Int(Buffer, i)
    i = 3
    UDI_no_deco_time = Bytes2Int(Buffer, i)
    i = 4
    UDI_deco_time = Bytes2Int(Buffer, i)
    i = 5
    UDI_ceiling_depth = Bytes2Int(Buffer, i)
    i = 6
    UDI_Time2fly = Bytes2Int(Buffer, i)
    i = 7
    UDI_MaxBottomTime = Bytes2Int(Buffer, i)


    For j As Short = 0 To 8
      i = 8 + j
      UDI_Pn(j) = Bytes2Int(Buffer, i)
      i = 17 + j
      UDI_MM0(j) = Bytes2Int(Buffer, i)
      UDI_P(j) = UDI_Pn(j) / 256
      UDI_MM0_f(j) = UDI_MM0(j) / 256
    Next

    i = 26
    UDI_SIT = Bytes2Int(Buffer, i)
    i = 27
    UDI_Total_SIT = Bytes2Int(Buffer, i)
    i = 28
    UDI_Dive_Counter = Bytes2Int(Buffer, i)
    i = 29
    UDI_Dmax_pre = Bytes2Int(Buffer, i)
    i = 30
    UDI_Ascent_violation = Bytes2Int(Buffer, i)
    i = 31
    UDI_Ascent_av = Bytes2Int(Buffer, i)
    i = 32
    UDI_Total_deco_time = Bytes2Int(Buffer, i)
    i = 33
    ' Word 33 is in 1/256 units and is truncated to whole units.
    UDI_Recommended_stop = Int((Bytes2Int(Buffer, i)) / 256)
    i = 34
    UDI_Recommended_stop_time = Int(Bytes2Int(Buffer, i))
    i = 35
    UDI_Status_reg = Bytes2Int(Buffer, i)
    i = 36
    UDI_f0 = Bytes2Int(Buffer, i)
    i = 37
    UDI_Ascent = Bytes2Int(Buffer, i)

    i = 38
    UDI_CNS = Bytes2Int(Buffer, i)
    i = 39
    UDI_OTU = Bytes2Int(Buffer, i)
    i = 40
    UDI_O2_max_depth = Bytes2Int(Buffer, i)

    Dim myBoolean As Boolean
    ' Each flag is read from a bit mask of the status word. No_Deco_state is set when any of the
    ' three lowest bits is set.
    myBoolean = UDI_Status_reg And Dive_state_show
    Dive_state = IIf(myBoolean, 1, 0)

    myBoolean = UDI_Status_reg And (1 + 2 + 4)
    No_Deco_state = IIf(myBoolean, 1, 0)

    myBoolean = UDI_Status_reg And Ascent_violation_state_show
    Ascent_violation_state = IIf(myBoolean, True, False)

    myBoolean = UDI_Status_reg And Safety_Stop_state_show
    Safety_Stop_state = IIf(myBoolean, 1, 0)

    myBoolean = UDI_Status_reg And Deep_Stop_state_show
    Deep_Stop_state = IIf(myBoolean, 1, 0)

    myBoolean = UDI_Status_reg And Deco_Stop_state_show
    Deco_Stop_state = IIf(myBoolean, 1, 0)

    ' The arrow checks run in order, so when several bits are set, Up overrides Down and Down
    ' overrides Level.
    Arrows_state = 0
    myBoolean = UDI_Status_reg And Arrow_Level_state_show
    If myBoolean Then
      Arrows_state = 1
    End If

    myBoolean = UDI_Status_reg And Arrow_Down_state_show
    If myBoolean Then
      Arrows_state = 2
    End If

    myBoolean = UDI_Status_reg And Arrow_Up_state_show
    If myBoolean Then
      Arrows_state = 3
    End If

  End Function

  ''' <summary>
  ''' Reads the dive settings from the UDI and shows them on the simulator window. False when the
  ''' UDI did not answer (an fO2 of 0), and then nothing is shown.
  ''' </summary>
  Function Read_Dive_Settings(theDiveSimulatorWindow As DiveSimulatorWindow) As Boolean

    Dim Buffer As Byte()

    OpenPort()

    SendChar_FT(HeaderCmd)
    myFT_Write_Byte(Read_Dive_Settings_cmd)
    ' fO2 %, altitude index, conservatism level and the dive control register, a byte each.
    Buffer = myFT_Read_Bytes(4)

    ClosePort()

    If Buffer(0) = 0 Then Return False

    UDI_fO2 = Buffer(0)
    UDI_Alpha = Buffer(1)
    UDI_Conserv_Level = Buffer(2)
    UDI_Dive_Control_Reg = Buffer(3)
    ' Gauge mode is taken from its bit in the fourth byte.
    Gauge_Mode_State = (UDI_Dive_Control_Reg And UDI_Control_Reg.Gauge_Mode) <> 0

    Call Load_Diving_Config(theDiveSimulatorWindow)

    Return True

  End Function

  Function Read_UDI_Status() As Short

    OpenPort()

    SendChar_FT(HeaderCmd)

    myFT_Write_Byte(Read_UDI_State_cmd)
    Dim Buffer As Byte() = myFT_Read_Bytes(2)

    ClosePort()

    ' Only the second of the two returned bytes is used.
    Read_UDI_Status = Buffer(1)

  End Function

  ''' <summary>
  ''' Rebuilds the model state for a logged dive from the Log_ globals instead of from the live
  ''' surface history. It recomputes the oxygen depth limits, takes f0 from the logged value (scaled
  ''' by 4096, so 4096 means 1) and starts Pn from the logged start pressures. It relies on fo2,
  ''' Alpha, Eta and Cnserv having been set by Load_Diving_Config first.
  ''' </summary>
  Sub Log_Dive_Init(theDiveSimulatorWindow As DiveSimulatorWindow)

    ph = 10 * Alpha
    fN2 = 1 - fo2
    O2_Max_depth = ((O2_max_Po2 / fo2) - ph) / Eta
    O2_Min_depth = ((1.6 / fo2) - ph) / Eta

    theDiveSimulatorWindow.Max_depth_txt.Text = Math.Floor(10 * O2_Max_depth) / 10
    theDiveSimulatorWindow.lblCeiling.Text = theDiveSimulatorWindow.Max_depth_txt.Text

    If theDiveSimulatorWindow.isUnitsInFeets Then
      theDiveSimulatorWindow.Max_depth_txt.Text = Math.Round(Val(theDiveSimulatorWindow.Max_depth_txt.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.lblCeiling.Text = theDiveSimulatorWindow.Max_depth_txt.Text
    End If

    Pa0 = fN2 * 10 * Alpha

    Ps = 7.9 * Alpha

    Dim i As Short

    ' Only dives after the first in the log get the reduced limits, using the same norm blend as
    ' Dive_Start.
    If Log_Dive_number > 1 Then

      f0 = Log_F0_in / 4096

      For i = 0 To Nd - 1
        If Thalf_n(i) <= 80 Then
          norm = (((1 - f0) * Thalf_n(i)) / 80) + f0
        Else
          norm = 1
        End If

        MM0(i) = (norm * Cnserv * M0(i)) + ((1 - norm) * Ps)

        dMM(i) = (norm * Cnserv * dM(i)) + (0.79 * (1 - norm))
      Next

    Else
      f0 = 1

      For i = 0 To Nd - 1
        MM0(i) = Cnserv * M0(i)
        dMM(i) = Cnserv * dM(i)
      Next

    End If

    For i = 0 To Nd - 1
      Pn(i) = Log_Start_Pnd(i)
    Next

    ' The logged CNS is in 1/256 units and is truncated to whole units.
    Cns = Int(Log_CNS_in / 256)

    SIT = 0
    Dmax = 0
    Dmax_Recommended = 0
    Dive_Timer = 0
    Ascent_violation = 0
    Otu_Cns_smpling = 0
    Recommended_Stop_state = 0
    Deco_stop_flag = 0
    Deco_stop_flag_del = 0
    Ceiling_Depth_text = 0
    Time2fly_tissue = 0

  End Sub


  Sub Load_Diving_Config(theDiveSimulatorWindow As DiveSimulatorWindow)

    If Mode = MODE_UDI_SIMULATOR Then
      ' The conservatism index is 4 - UDI_Conserv_Level, so level 0 selects index 4 and level 4
      ' selects index 0.
      theDiveSimulatorWindow.Conserv_level.SelectedIndex = (8 - (UDI_Conserv_Level + 4))

      If (UDI_Dive_Control_Reg And UDI_Control_Reg.External_switch) = UDI_Control_Reg.External_switch Then
        theDiveSimulatorWindow.Check2.CheckState = CheckState.Checked
      Else
        theDiveSimulatorWindow.Check2.CheckState = CheckState.Unchecked
      End If

      If (UDI_Dive_Control_Reg And UDI_Control_Reg.Deep_stop_On) = UDI_Control_Reg.Deep_stop_On Then
        theDiveSimulatorWindow.Deep_stop_En.CheckState = CheckState.Checked
      Else
        theDiveSimulatorWindow.Deep_stop_En.CheckState = CheckState.Unchecked
      End If

      theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = UDI_Alpha
      theDiveSimulatorWindow.sclEAN.Value = UDI_fO2
    End If

    If Mode = MODE_LOG_SIMULATOR Then
      theDiveSimulatorWindow.Conserv_level.SelectedIndex = Log_Model

      ' In log mode, Log_Eta is read as the control register, bit for bit.
      If (Log_Eta And UDI_Control_Reg.External_switch) = UDI_Control_Reg.External_switch Then
        theDiveSimulatorWindow.Check2.CheckState = CheckState.Checked
      Else
        theDiveSimulatorWindow.Check2.CheckState = CheckState.Unchecked
      End If

      If (Log_Eta And UDI_Control_Reg.Deep_stop_On) = UDI_Control_Reg.Deep_stop_On Then
        theDiveSimulatorWindow.Deep_stop_En.CheckState = CheckState.Checked
      Else
        theDiveSimulatorWindow.Deep_stop_En.CheckState = CheckState.Unchecked
      End If

      theDiveSimulatorWindow.Altitude_Combo.SelectedIndex = Log_Alpha

      ' A logged oxygen value below 21 leaves the slider unchanged.
      If Log_Fo2 >= 21 Then
        theDiveSimulatorWindow.sclEAN.Value = Log_Fo2
      End If
    End If

    ' Setting the controls does not by itself update the model, so User_Initial_exe re-reads them
    ' here.
    Call User_Initial_exe(theDiveSimulatorWindow)
    theDiveSimulatorWindow.UpdateUdiDisplay()


  End Sub

  ''' <summary>
  ''' Replays the loaded log on the PC. It sets Time_ratio from the sampling interval, reloads the
  ''' constants, config and start state, and then runs every logged depth through EXE_Next_Sample.
  ''' Each sample's results go into the Mem_ arrays along with ceiling and oxygen-depth error marks
  ''' and the tissue saturation. Finally it fills the depth graph and shows the first sample's
  ''' saturation.
  ''' </summary>
  Sub Plot_Log_Dive_PC(theDiveSimulatorWindow As DiveSimulatorWindow)

    theDiveSimulatorWindow.itsDiveDepthGraph.Clear()

    Mode = MODE_LOG_SIMULATOR

    ' Worked example: a 20 sampling interval gives Time_ratio 1/3. A 30 dive time then gives 30 *
    ' 3 + 1 = 91 points, and Max_Ascent_rate = (1/6) / (1/3) = 0.5 per sample.
    Time_ratio = Log_Depth_sampling / 60

    Call RGBM_Const_Load()
    Call Load_Diving_Config(theDiveSimulatorWindow)
    Call Log_Dive_Init(theDiveSimulatorWindow)

    Log_Depth_No_points = (Log_Dive_Time / Time_ratio) + 1
    Max_Ascent_rate = (1 / 6) / Time_ratio

    ' The axis bottom is the negated maximum, padded by 3 and floored to a multiple of 3, because
    ' Int rounds toward minus infinity. A maximum of 20 gives Int(-7.67) = -8, so -24, with labels
    ' 24, 16 and 8.
    theDiveSimulatorWindow.itsDiveDepthGraph.MinValue = Int(((-Log_Dmax - 3) / 3)) * 3
    theDiveSimulatorWindow.Label030.Text = (-1) * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue
    theDiveSimulatorWindow.Label020.Text = (-1 * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue * 2) / 3
    theDiveSimulatorWindow.Label010.Text = (-1 * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue * 1) / 3

    If theDiveSimulatorWindow.isUnitsInFeets Then
      theDiveSimulatorWindow.Label010.Text = Math.Round(Val(theDiveSimulatorWindow.Label010.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.Label020.Text = Math.Round(Val(theDiveSimulatorWindow.Label020.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.Label030.Text = Math.Round(Val(theDiveSimulatorWindow.Label030.Text) * 328 / 100).ToString
    End If

    theDiveSimulatorWindow.itsDiveDepthGraph.FixedPoints = Log_Depth_No_points + 1

    theDiveSimulatorWindow.lblTime2.Text = Int((Log_Depth_No_points * Time_ratio) / 2)
    theDiveSimulatorWindow.lblTime3.Text = Int((Log_Depth_No_points * Time_ratio))
    d = 0

    Dive_counter = Log_Dive_number - 1
    Dmax_pre = Log_Dmax_pre / 256
    SIT = Log_SIT
    total_sit = Log_Total_SIT
    Dmax = 0
    Dmax_Recommended = 0
    Call Log_Dive_Start(theDiveSimulatorWindow)

    Dim i, j, Pn_Sat As Object

    Try
      For i = 0 To Log_Depth_No_points

        Dim Last_Point As Boolean = False

        If i = Log_Depth_No_points Then Last_Point = True

        d_prev = d
        d = Log_Depth(i)
        ' Dive_state is forced to 1 so that every logged point is processed as in-dive. The last
        ' point passes EndDive, which ends the dive through Dive_End.
        Dive_state = 1


        Call EXE_Next_Sample(theDiveSimulatorWindow, Last_Point)
        Mem_Depth(i) = -d
        Mem_Dive_Time(i) = Int(i * Time_ratio)
        Mem_no_deco_time(i) = Int(no_deco_time)
        Mem_deco_time(i) = Int(Deco_T_text)
        Mem_ceiling_depth(i) = Ceiling_Depth
        Mem_Recommended_stop(i) = Recommended_stop
        Mem_Recommended_stop_time(i) = Int((Recommended_stop_time + 59) / 60)
        Mem_Recommended_stop_state(i) = Recommended_Stop_state
        Mem_CNS(i) = Cns
        Mem_PPO2(i) = PPo2
        Mem_f0(i) = f0
        Mem_Ascent(i) = Ascent / Time_ratio
        Mem_Total_deco_time(i) = Total_Deco_T_text

        ' When the log's error bit is set, the run is marked as errored from the start, which also
        ' zeroes the deco and recommended-stop outputs. Otherwise the marks are computed per
        ' sample.
        If (Log_Eta And UDI_Control_Reg.Fatal_Error) Then
          Fatal_Error_LogIndex = 0
          Fatal_Error_State = True
          If Log_Eta And UDI_Control_Reg.PPO2_Error Then
            PPO2_Error_State = True
          End If
        Else
          Fatal_Error_LogIndex = Short.MaxValue
          PPO2_Error_LogIndex = Short.MaxValue

          PPO2_Error_State = False
          Fatal_Error_State = False

          Mem_Fatal_Error(i) = 0
          Mem_PPO2_Error(i) = 0
          ' A sample is marked only after more than 1 / Time_ratio consecutive samples above the
          ' ceiling, for example more than 3 at Time_ratio 1/3. On the last point the count is
          ' forced to 2 / Time_ratio, so finishing above a ceiling is always marked.
          If d < Ceiling_Depth Then
            Fatal_Error_cnt = Fatal_Error_cnt + 1
            If Last_Point Then Fatal_Error_cnt = 2 / Time_ratio
          Else
            Fatal_Error_cnt = 0
          End If
          If Fatal_Error_cnt > (1 / Time_ratio) Then Mem_Fatal_Error(i) = 1
          If (0 < Ceiling_Depth) And (Log_Depth_No_points = i) Then Mem_Fatal_Error(i) = 1

          ' The same counting rule marks staying deeper than O2_Max_depth.
          If d > O2_Max_depth Then
            PPO2_Violation_cnt = PPO2_Violation_cnt + 1
          Else
            PPO2_Violation_cnt = 0
          End If
          If PPO2_Violation_cnt > (1 / Time_ratio) Then Mem_PPO2_Error(i) = 1
        End If

        For j = 0 To Nd - 1

          If Pn(j) < Ps Then
            Pn_Sat = 0
          Else
            ' Saturation is the percentage of the way from Ps to the surface limit. Worked
            ' example: Pn 10, Ps 7.9, MM0 36.29 gives 210 / 28.39, which rounds to 7.
            Pn_Sat = Math.Round((100 * (Pn(j) - Ps)) / (MM0(j) - Ps))
          End If

          If Pn_Sat < 0 Then Pn_Sat = 0

          Mem_Pn_Saturation(j, i) = Pn_Sat


        Next

      Next
      For i = 0 To Log_Depth_No_points
        theDiveSimulatorWindow.itsDiveDepthGraph.Add(Mem_Depth(i))
      Next

      For j = 0 To Nd - 1
        theDiveSimulatorWindow.itsTissueSaturationGraph.SetTissueSaturationPercentage(j, Mem_Pn_Saturation(j, 0))
      Next
    Catch ex As Exception

    End Try

    Log_Dive_Pointer = 0
    Call theDiveSimulatorWindow.Log_Update_vars()

  End Sub

  ''' <summary>
  ''' Same replay as Plot_Log_Dive_PC for a log read from the device. It adds gauge mode from the
  ''' log's control bits: in gauge mode the outputs are blanked and saturation is set to 100. It
  ''' also uses Dmax_pre without scaling, and it shows the saturation graph's maximum and
  ''' half-maximum labels.
  ''' </summary>
  Sub Plot_Log_Dive_UDI(theDiveSimulatorWindow As DiveSimulatorWindow)

    theDiveSimulatorWindow.itsDiveDepthGraph.Clear()

    Gauge_Mode_State = False

    If (Log_Eta And UDI_Control_Reg.Gauge_Mode) Then
      Gauge_Mode_State = True
    End If

    Mode = MODE_LOG_SIMULATOR

    Time_ratio = Log_Depth_sampling / 60

    Call RGBM_Const_Load()
    Call Load_Diving_Config(theDiveSimulatorWindow)
    Call Log_Dive_Init(theDiveSimulatorWindow)

    Log_Depth_No_points = (Log_Dive_Time / Time_ratio) + 1
    Max_Ascent_rate = (1 / 6) / Time_ratio

    theDiveSimulatorWindow.itsDiveDepthGraph.MinValue = Int(((-Log_Dmax - 3) / 3)) * 3
    theDiveSimulatorWindow.Label030.Text = (-1) * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue
    theDiveSimulatorWindow.Label020.Text = (-1 * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue * 2) / 3
    theDiveSimulatorWindow.Label010.Text = (-1 * theDiveSimulatorWindow.itsDiveDepthGraph.MinValue * 1) / 3

    If theDiveSimulatorWindow.isUnitsInFeets Then
      theDiveSimulatorWindow.Label010.Text = Math.Round(Val(theDiveSimulatorWindow.Label010.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.Label020.Text = Math.Round(Val(theDiveSimulatorWindow.Label020.Text) * 328 / 100).ToString
      theDiveSimulatorWindow.Label030.Text = Math.Round(Val(theDiveSimulatorWindow.Label030.Text) * 328 / 100).ToString
    End If

    theDiveSimulatorWindow.itsDiveDepthGraph.FixedPoints = Log_Depth_No_points + 1

    theDiveSimulatorWindow.lblTime2.Text = Int((Log_Depth_No_points * Time_ratio) / 2)
    theDiveSimulatorWindow.lblTime3.Text = Int((Log_Depth_No_points * Time_ratio))
    d = 0

    Dive_counter = Log_Dive_number - 1
    Dmax_pre = Log_Dmax_pre
    SIT = Log_SIT
    total_sit = Log_Total_SIT
    Dmax = 0
    Dmax_Recommended = 0

    Call Log_Dive_Start(theDiveSimulatorWindow)
    Dim i, j, Pn_Sat As Object
    Dim Last_Point As Boolean

    Try
      For i = 0 To Log_Depth_No_points

        Last_Point = False
        If i = Log_Depth_No_points Then Last_Point = True

        d_prev = d
        d = Log_Depth(i)
        Dive_state = 1

        Call EXE_Next_Sample(theDiveSimulatorWindow, Last_Point)
        Mem_Depth(i) = -d
        Mem_Dive_Time(i) = Int(i * Time_ratio)
        Mem_no_deco_time(i) = Int(no_deco_time)
        Mem_deco_time(i) = Int(Deco_T_text)
        Mem_ceiling_depth(i) = Ceiling_Depth
        Mem_Recommended_stop(i) = Recommended_stop
        Mem_Recommended_stop_time(i) = Int((Recommended_stop_time + 59) / 60)
        Mem_Recommended_stop_state(i) = Recommended_Stop_state
        Mem_CNS(i) = Cns
        Mem_PPO2(i) = PPo2
        Mem_f0(i) = f0
        Mem_Ascent(i) = Ascent / Time_ratio
        Mem_Total_deco_time(i) = Total_Deco_T_text

        If (Log_Eta And UDI_Control_Reg.Fatal_Error) Then
          Fatal_Error_LogIndex = 0
          Fatal_Error_State = True
          If Log_Eta And UDI_Control_Reg.PPO2_Error Then
            PPO2_Error_State = True
          End If
        Else
          Fatal_Error_LogIndex = Short.MaxValue
          PPO2_Error_LogIndex = Short.MaxValue

          PPO2_Error_State = False
          Fatal_Error_State = False

          Mem_Fatal_Error(i) = 0
          Mem_PPO2_Error(i) = 0
          If d < Ceiling_Depth Then
            Fatal_Error_cnt = Fatal_Error_cnt + 1
            If Last_Point Then Fatal_Error_cnt = 2 / Time_ratio
          Else
            Fatal_Error_cnt = 0
          End If
          If Fatal_Error_cnt > (1 / Time_ratio) Then Mem_Fatal_Error(i) = 1
          If (0 < Ceiling_Depth) And (Log_Depth_No_points = i) Then Mem_Fatal_Error(i) = 1

          If d > O2_Max_depth Then
            PPO2_Violation_cnt = PPO2_Violation_cnt + 1
          Else
            PPO2_Violation_cnt = 0
          End If
          If PPO2_Violation_cnt > (1 / Time_ratio) Then Mem_PPO2_Error(i) = 1
        End If

        ' In gauge mode the model still runs, but every stored output is overwritten with fixed
        ' values, and the PPO2 counter is cleared on each sample.
        If Gauge_Mode_State = True Then

          Mem_no_deco_time(i) = 100
          Mem_deco_time(i) = 0
          Mem_ceiling_depth(i) = 0
          Mem_Recommended_stop(i) = -10
          Mem_Recommended_stop_time(i) = 0
          Mem_Recommended_stop_state(i) = 0
          Mem_CNS(i) = 0
          Mem_PPO2(i) = 0
          Mem_f0(i) = 1
          Mem_Fatal_Error(i) = 0
          PPO2_Violation_cnt = 0
          Mem_PPO2_Error(i) = 0

        End If

        For j = 0 To Nd - 1

          If Pn(j) < Ps Then
            Pn_Sat = 0
          Else
            Pn_Sat = Math.Round((100 * (Pn(j) - Ps)) / (MM0(j) - Ps))
          End If

          If Gauge_Mode_State = True Then Pn_Sat = 100

          Mem_Pn_Saturation(j, i) = Pn_Sat

        Next

      Next

      For i = 0 To Log_Depth_No_points
        theDiveSimulatorWindow.itsDiveDepthGraph.Add(Mem_Depth(i))
      Next

      For j = 0 To Nd - 1
        theDiveSimulatorWindow.itsTissueSaturationGraph.SetTissueSaturationPercentage(j, Mem_Pn_Saturation(j, 0))
      Next

      ' The labels come from the saturation graph after its first-sample values have been set.
      theDiveSimulatorWindow.LabelTMax.Text = theDiveSimulatorWindow.itsTissueSaturationGraph.itsMaxPercent.ToString
      theDiveSimulatorWindow.LabelTMid.Text = (theDiveSimulatorWindow.itsTissueSaturationGraph.itsMaxPercent / 2).ToString

    Catch ex As Exception

    End Try

    Log_Dive_Pointer = 0
    Call theDiveSimulatorWindow.Log_Update_vars()

  End Sub

End Module
