''' <summary>
''' Holds the program-wide state and protocol constants for talking to the UDI and for running a
''' dive simulation; it has no methods, only fields, constants and one enum. Because it is a Module,
''' every member is Shared and reachable by its bare name from anywhere in the project, so all
''' callers read and write one single copy of each value. Numeric command codes are grouped by range
''' so that no two codes collide. Bit masks are declared as distinct powers of two so they can be
''' combined with Or and tested with And against the status and control registers. Per-compartment
''' arrays all have ten entries, and log buffers all have 1201 samples, so one index addresses
''' matching entries across them.
''' </summary>
Module UDI_Vars
    Public Const Color_black As Integer = -2147483630
    Public Const Color_red As Integer = &HFF
    Public isUDIConnected As Boolean
    Public ConnectionFailed_Flag As Boolean
    ''' <summary>
    ''' The Integer command codes in this group lie between &amp;HF0 and &amp;HFF, the later group
    ''' uses &amp;HBC to &amp;HDF, and Table_B_to_PC sits apart at &amp;HED; no value repeats, so a
    ''' new code must be checked against both ranges.
    ''' </summary>
    Public Const HeaderCmd As Integer = &HFF
    ''' <summary>
    ''' Unlike every other command constant, these two port-test commands are single-character
    ''' strings rather than numbers.
    ''' </summary>
    Public Const Test_Port_in_cmd As String = "T"
    Public Const Test_Port_out_cmd As String = "U"
    ' UDI_Status_reg_tag
    Public Const Read_UDI_State_cmd As Integer = &HFE
    Public Const ReadParametersCmd As Integer = &HFA
    Public Const Receive_Depth_cmd As Integer = &HF9
    Public Const Test_Port_cmd As Integer = &HF7
    Public Const Read_Dive_Settings_cmd As Integer = &HF6
    Public Const Read_LastDive_cmd As Integer = &HF4
    Public Const Read_Dive_Number_cmd As Integer = &HF3
    Public Const Read_SN_cmd As Integer = &HF2
    ' UDI_Last_Cmd_Return_tag
    Public Const Execute_cmd As Integer = &HF0
    ' UDI_CMD_tag
    Public Const Enter_Calibration_cmd As Integer = &HDC
    Public Const Enter_Sim_Mode_cmd As Integer = &HDD
    Public Const Enter_Normal_Mode_cmd As Integer = &HDE
    Public Const Disconnect_UDI_cmd As Integer = &HDF
    Public Const Erase_LogMEM_cmd As Integer = &HCE
    Public Const Read_Header_Log_cmd As Integer = &HCD
    Public Const Set_Read_Sector_cmd As Integer = &HCC
    Public Const Set_Read_Address_cmd As Integer = &HCB
    Public Const Read_Dive_DataLog_cmd As Integer = &HCA
    Public Const Read_Last_Dive_first_half_cmd As Integer = &HBF
    Public Const Read_Last_Dive_second_half_cmd As Integer = &HBE
    Public Const Table_A_to_PC_first_half_cmd As Integer = &HBD
    Public Const Table_A_to_PC_second_half_cmd As Integer = &HBC
    Public Const Table_B_to_PC As Integer = &HED
    Public Const USER_TABLE_LEN As Integer = 30
    Public Const MESSAGE_TABLE_LEN As Integer = 30

#Region " Firmware_Version_Constants "
    ''' <summary>
    ''' The firmware-update codes are typed Short and all lie between &amp;H31 and &amp;H59, below
    ''' every Integer command code above, so the two families cannot overlap even though they are
    ''' declared separately.
    ''' </summary>
    Public Const Activate_UDI_cmd As Short = &H31
    Public Const StartOfSessionCmd As Short = &H32
    Public Const FillPageCmd As Short = &H33
    Public Const WriteEnableCmd As Short = &H35
    Public Const Micro_end_update_cmd As Short = &H36
    Public Const CheckSumCmd As Short = &H38 ' Read DSP CheckSum
    Public Const ReadSNCmd As Short = &H3A
    Public Const Enter_PCB_SN_cmd As Short = &H51
    Public Const Read_PCB_SN_cmd As Short = &H53
    Public tmpStr As String
    Public SerialNumber As String
    Public Boot_Version_Name As String
    Public Software_Version_Name As String
    Public DSP_File_Name As String
    Public DSP_Data_str As String
    ''' <summary>
    ''' The DSP image and the Micro image each keep the same trio of values: a data string, a page
    ''' count and a reference checksum. Keep the trio together when one of them changes.
    ''' </summary>
    Public DSP_pages As Short
    Public DSP_CheckSum_reff As Integer
    Public Software_Version_Name_fromTheFile As String
    Public Micro_Data_str As String
    Public Micro_pages As Short
    Public Micro_CheckSum_reff As Integer
    Public One_File_Name As String
#End Region


#Region " Firmware_Version_Up_Global_Const "
    Public Const DSP_Erase_cmd As Short = &H42
    Public Const DSP_Write_page_cmd As Short = &H45
    Public Const DSP_end_update_cmd As Short = &H46
    Public Const DSP_CheckSum_cmd As Short = &H48 ' Read DSP CheckSum
    Public Const Enter_Micro_SW_Ver_cmd As Short = &H50
    Public Const Read_Micro_SW_Ver_cmd As Short = &H52
    Public Const Read_Boot_Ver_cmd As Short = &H56
    Public Const Read_HW_Ver_cmd As Short = &H57
    Public Const Jump_To_Bootloader_cmd As Short = &H59 ' Jump To Bootloader
    'Progress Bar Global
    Public Max_Progress_counter As Integer
    Public Progress_counter As Integer
    Public Const Next_Byte As Integer = &H21
#End Region

#Region " UDI_Globals_For_View_Current_Data "

    ''' <summary>
    ''' The numbers in the trailing comments are the bit values of the matching *_show masks in
    ''' Current_Display_Global, and Arrows_state covers three of them (64, 128, 256).
    ''' </summary>
    Public Dive_state As Short ' 1
    Public No_Deco_state As Short ' 2
    Public Ascent_violation_state As Boolean ' 4
    Public Safety_Stop_state As Short ' 8
    Public Deep_Stop_state As Short ' 16
    Public Deco_Stop_state As Short ' 32
    Public Arrows_state As Short ' 64,128,256
    Public Fatal_Error_State As Boolean
    Public Gauge_Mode_State As Boolean
    Public PPO2_Error_State As Boolean
    Public DecoStop_start As Short
    Public Fatal_Error_LogIndex As Integer
    Public PPO2_Error_LogIndex As Integer
    ''' <summary>
    ''' These fields hold their values as text, while Global_Ascent is the only Integer among them.
    ''' </summary>
    Public Global_DiveIndex As String
    Public Global_Depth As String
    Public Global_Dmax As String
    Public Global_Dive_Time As String
    Public Global_Time_To_Surf As String
    Public Global_no_deco_time As String
    Public Global_deco_time As String
    Public Global_TotalDeco_time As String
    Public Global_ceiling_depth As String
    Public Global_Time2fly As String
    Public Global_Ascent As Integer
    Public Global_EAN As String
    Public Global_PO2 As String
    Public Global_SIT As String
    Public Global_CNS As String
    Public Global_PPO2 As String
    Public Global_F0 As String
    Public Global_Safety_Stop_Time As String
    Public Global_Safety_Stop_Depth As String

#End Region

#Region " Current_Display_Global "
    ''' <summary>
    ''' Each mask is a distinct power of two from 1 to 256, so several states fit into one value.
    ''' For example, Arrow_Up_state_show Or Safety_Stop_state_show gives 72, and 72 And &amp;H8 is
    ''' nonzero, which shows that the safety-stop state is set.
    ''' </summary>
    Public Const Dive_state_show As Integer = &H1
    Public Const No_Deco_state_show As Integer = &H2
    Public Const Ascent_violation_state_show As Integer = &H4
    Public Const Safety_Stop_state_show As Integer = &H8
    Public Const Deep_Stop_state_show As Integer = &H10
    Public Const Deco_Stop_state_show As Integer = &H20
    Public Const Arrow_Up_state_show As Integer = &H40 ' 64
    Public Const Arrow_Down_state_show As Integer = &H80 ' 128
    Public Const Arrow_Level_state_show As Integer = &H100 ' 256
#End Region

#Region " UDI_Commands "
    Public No_Deco_state_del As Short ' 2
    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until it is sized with ReDim or
    ''' assigned. Indexing it before then throws.
    ''' </summary>
    Public PridevioIndexTable() As PRIDEVIO_Database.PridevioIndex
    ''' <summary>
    ''' NUTC equals the upper bound 9 of the per-compartment arrays, so a loop For i = 0 To NUTC
    ''' visits all ten entries.
    ''' </summary>
    Public Const NUTC As Short = 9

    Public Fatal_Error_cnt As Integer
    Public PPO2_Violation_cnt As Integer
    Public Max_Ascent_rate As Double
    Public X As Double
    Public norm As Double
    Public Tend As Double
    Public Var As Double
    Public d_tmp As Double
    Public d3 As Double
    Public Oarg As Double
    Public Carg As Double
    Public Airplane_alpha As Double
    Public Pss As Double
    Public Den As Double
    Public num As Double
    Public f_depth As Double
    Public ph As Double
    Public Temperature As Double

    Public index As Short
    Public erp As Short
    ''' <summary>
    ''' These are declared As Object, so any numeric value assigned to them is boxed, and arithmetic
    ''' on them is late-bound and resolved at run time instead of at compile time.
    ''' </summary>
    Public M0_pridevio As Object
    Public dM_pridevio As Object
    Public Thalf_n_pridevio As Object
    Public Nd As Short
    Public Minutes_cnt As Short
    Public Second_cnt As Short
    Public Time_scal As Short
    Public Ascent_index As Short
    Public Otu As Double
    Public Cns As Double
    Public Otu_Cns_smpling As Short
    Public Ascent_violation As Short
    Public O2_max_Po2 As Double
    Public Cnserv As Double
    Public Recommended_stop_cnt As Double
    Public Recommended_stop As Double
    Public Recommended_stop_time As Short
    Public Recommended_Error_cnt As Integer
    Public Deco_stop_time As Double
    Public Total_Deco_stop_time As Double
    Public Eta As Double

    Public Fatal_Error_flag As Integer
    Public O2_Max_depth As Double
    Public O2_Min_depth As Double
    Public fo2 As Double
    Public fN2 As Double
    Public Ps As Double
    Public Pa0 As Double

    Public AscentAccumulator As Double
    Public Ascent_max As Double
    Public Ascent As Double
    Public d As Double
    Public d_prev As Double

    Public Dive_Timer As Double
    Public Dive_state_del As Short
    Public Time2fly As Short
    Public Dmax As Double
    Public Dmax_Recommended As Double
    Public Dmax_pre As Double
    Public Time_End As Short
    Public Dive_counter As Short
    Public SIT As Short
    Public SIT_del As Short
    Public total_sit As Short
    Public Alpha As Double
    Public Start_cnt As Short
    Public End_cnt As Short
    Public Norm_Min As Short
    Public TimeToSurface As Short

    Public ShowEnterSIT As Boolean

    Private UDI_Data As String
    Public PPo2 As Object
    Public Pa_ceil As Object
    Public Pa_ceil0 As Object
    Public Ceiling_Depth_tmp As Object
    Public Ascent_av As Object
    Public Recommended_Stop_state As Object
    Public Recommended_Stop_state_del As Object
    Public Deco_stop_flag As Object
    Public Deco_stop_flag_del As Object
    Public Pa As Object
    Public Dive_Time_save As Object
    Public Time2fly_Text As Object
    Public Time2fly_tissue As Object
    Public Ascent_Text As Object
    Public no_deco_time As Object
    Public Deco_T_text As Object
    Public Total_Deco_T_text As Object
    Public Ceiling_Depth As Object
    Public Ceiling_Depth_3 As Object
    Public Ceiling_Depth_text As Object
    Public f0 As Object
    Public f_sit As Object
    Public f_total_sit As Object
    Public SIT_tmp As Object
    ' domain
    Public TissueLoads() As Double = New Double(9) {}
    Public Mdeco() As Double = New Double(9) {}
    Public maxDepth As Double        ' PC simulator parameter
    Public Timer_min As Double        ' PC simulator parameter
    Public curDepth As Short
    Public curTime As Short
    Public dFactor As Short
    Public inWater As Boolean
    Public FNy2 As Double
    Public FOx2 As Double
    Public POx2 As Double
    Public Pn() As Double = New Double(9) {}
    Public M0() As Double = New Double(9) {}
    Public dM() As Double = New Double(9) {}
    Public MM0() As Double = New Double(9) {}
    Public dMM() As Double = New Double(9) {}
    Public Lamda() As Double = New Double(9) {}
    Public Thalf_n() As Double = New Double(9) {}
    ''' <summary>
    ''' The Short arrays and their Double twins (UDI_MM0 with UDI_MM0_f, UDI_dMM with UDI_dMM_f)
    ''' share index positions. A value at index i in one belongs with index i in the other.
    ''' </summary>
    Public P_int() As Short = New Short(9) {}
    Public UDI_Pn() As Short = New Short(9) {}
    Public UDI_MM0() As Short = New Short(9) {}
    Public UDI_dMM() As Short = New Short(9) {}
    Public UDI_P() As Double = New Double(9) {}
    Public UDI_MM0_f() As Double = New Double(9) {}
    Public UDI_dMM_f() As Double = New Double(9) {}
    ''' <summary>
    ''' The register is a Short and holds the flags declared next. The highest flag, 512, fits well
    ''' inside the Short range.
    ''' </summary>
    Public UDI_Status_reg As Short

    ''' <summary>
    ''' Each flag from 1 to 512 is its own bit. Setting one with Or leaves the others intact, and
    ''' clearing one needs And Not so that the other bits survive.
    ''' </summary>
    Public Const NEXT_SAMPLE As Short = 1       ' flag specifies "Next Depth input" command from SW
    Public Const CALC_NEW_PARAMETERS As Short = 2       ' flag specifies SW request for DSP to send new output parameters


    Public Const INIT_DIVE_PN As Short = 4
    Public Const MAX_BOTT_CALC As Short = 8
    Public Const TIME_TO_FLY_CALC As Short = 16
    Public Const DECO_STOP As Short = 32
    Public Const DIVE_ON As Short = 64
    Public Const RECOMMENDED_STOP_mask As Short = 128
    Public Const PAUSE_DIVE As Short = 256
    Public Const DSP_NEXT_SAMPLE As Short = 512

    ''' <summary>
    ''' Unlike the masks around them, these are plain values compared for equality. Mode holds
    ''' exactly one of them at a time and is not combined with Or.
    ''' </summary>
    Public Const MODE_PC_SIMULATOR As Short = 0
    Public Const MODE_UDI_SIMULATOR As Short = 1
    Public Const MODE_LOG_SIMULATOR As Short = 2
    Public Mode As Short


    ''' <summary>
    ''' The control-register bits are 1, 2, 4, 8, 16, 32 and 64, one bit each, even though
    ''' PPO2_ERROR is listed ahead of the smaller bits. Any new bit must avoid all seven, as well as
    ''' &amp;H4000 and &amp;H8000 below.
    ''' </summary>
    Public Const DEEP_STOP_EN_MASK As Integer = 1
    Public Const FATAL_ERROR As Integer = 2
    Public Const PPO2_ERROR As Integer = 32  ' 0x20 PPO2 2BAR error
    Public Const NEW_DIVER_EXE As Integer = 4
    Public Const SALT_WATER As Integer = 8
    Public Const PC_CONNECTION_EN As Integer = 16
    Public Const Gauge_MODE As Integer = 64  '(0x0040)

    ''' <summary>
    ''' The same bits as they are tested on the dive control register and on a log's Eta byte.
    ''' </summary>
    Public Enum UDI_Control_Reg
        ''' <summary>
        ''' The enum aliases only five of the seven control bits: NEW_DIVER_EXE and PC_CONNECTION_EN
        ''' have no member, and the SALT_WATER bit appears under the name External_switch.
        ''' </summary>
        Deep_stop_On = UDI_Vars.DEEP_STOP_EN_MASK
        Fatal_Error = UDI_Vars.FATAL_ERROR
        External_switch = UDI_Vars.SALT_WATER
        PPO2_Error = UDI_Vars.PPO2_ERROR
        Gauge_Mode = UDI_Vars.Gauge_MODE
    End Enum

    ''' <summary>
    ''' 32768 is larger than the Short maximum of 32767, so these masks are Integer and must be
    ''' tested against an Integer value such as UDI_Dive_Control_Reg. Converting &amp;H8000 into a
    ''' Short with checked conversion raises an overflow.
    ''' </summary>
    Public Const LOWBAT_AT_DIVE_ERROR As Integer = 16384    '  0x4000
    Public Const LOWBAT_BEFORE_DIVE_ERROR As Integer = 32768    '  0x8000

    ' UDI_Parameters In Global Variables
    Public UDI_fO2 As Short
    Public UDI_Alpha As Short
    Public UDI_Conserv_Level As Short
    Public UDI_Dive_Control_Reg As Integer
    ' Out Global Variables
    Public UDI_Depth As Object
    Public UDI_Dmax As Short
    Public UDI_Dive_Time As Short
    Public UDI_no_deco_time As Short
    Public UDI_deco_time As Short
    Public UDI_ceiling_depth As Short
    Public UDI_Time2fly As Short
    Public UDI_MaxBottomTime As Short
    Public UDI_f0 As Double
    Public UDI_Ascent As Double
    Public UDI_CNS As Double
    Public UDI_OTU As Double
    Public UDI_O2_max_depth As Double
    Public UDI_Recommended_stop As Short
    Public UDI_Recommended_stop_time As Short
    Public UDI_SIT As Object
    Public UDI_Total_SIT As Object
    Public UDI_Dive_Counter As Object
    Public UDI_Dmax_pre As Object
    Public UDI_Ascent_violation As Object
    Public UDI_Ascent_av As Object
    Public UDI_Total_deco_time As Short
    Public UDI_TimeToSurface As Short

    Public Speed As Double
    ' auxilary
    ' log
    Public Speed_tmp As Short
    Public Time_ratio As Double

    ' Log Memory Variables
    '====================================
    Public Log_Dive_Empty As Boolean
    ''' <summary>
    ''' Log_Dive_Pointer, Log_Dive_number and the date fields are Short, so each holds values from
    ''' -32768 to 32767.
    ''' </summary>
    Public Log_Dive_Pointer As Short
    Public Log_Depth_No_points As Short
    Public Log_SN_str As String
    Public Log_Dive_number As Short
    Public Log_Year As Short
    Public Log_Month As Short
    Public Log_Date As Short
    Public Log_hour As Short
    Public Log_Minute As Short
    Public Log_Dmax_pre As Double
    Public Log_SIT As Short
    Public Log_Total_SIT As Short
    Public Log_F0_in As Short
    Public Log_CNS_in As Double
    Public Log_OTU_in As Double
    Public Log_Fo2 As Short
    Public Log_Alpha As Short
    Public Log_Eta As Short
    Public Log_Model As Short
    ''' <summary>
    ''' Each of these arrays has ten elements indexed 0 to 9. Each Short array and its Double *_Pnd
    ''' twin share positions, so entry i in one matches entry i in the other.
    ''' </summary>
    Public Log_Start_Pn(9) As Short
    Public Log_Start_Pnd(9) As Double
    Public Log_End_Pn(9) As Short
    Public Log_End_Pnd(9) As Double
    Public Log_Dive_Time As Short
    Public Log_Depth_sampling As Short
    ''' <summary>
    ''' A bound of 1200 gives 1201 samples, indexed 0 to 1200. Every Mem_* buffer uses the same
    ''' bound, so one sample index lines up the depth, time and computed values for that sample.
    ''' </summary>
    Public Log_Depth(1200) As Double
    Public Mem_Dive_Time(1200) As Double
    Public Mem_Depth(1200) As Double
    Public Log_Dmax As Double
    Public Log_Time2Fly As Short
    Public Log_CNS_out As Double
    Public Log_OTU_out As Double
    Public Log_F0_out As Short
    Public Log_F0_X As Short
    ''' <summary>
    ''' The first index runs 0 to 9, matching the per-compartment arrays, and the second is the
    ''' sample index 0 to 1200. That makes 10 × 1201 = 12010 Doubles in total.
    ''' </summary>
    Public MemoryPressures(9, 1200) As Double
    Public Mem_no_deco_time(1200) As Double
    Public Mem_deco_time(1200) As Double
    Public Mem_Total_deco_time(1200) As Double
    Public Mem_ceiling_depth(1200) As Double
    Public Mem_Recommended_stop(1200) As Short
    Public Mem_Recommended_stop_time(1200) As Short
    Public Mem_Recommended_stop_state(1200) As Short
    Public Mem_CNS(1200) As Double
    Public Mem_PPO2(1200) As Double
    Public Mem_OTU(1200) As Double
    Public Mem_f0(1200) As Double
    Public Mem_Ascent(1200) As Double
    Public Mem_Fatal_Error(1200) As Double
    Public Mem_PPO2_Error(1200) As Double
    ''' <summary>
    ''' This array has the same 10 × 1201 shape as MemoryPressures, so a compartment and sample pair
    ''' addresses matching cells in both.
    ''' </summary>
    Public Mem_Pn_Saturation(9, 1200) As Double
    ''' <summary>
    ''' A bound of 100 gives 101 Byte entries, and each entry can only hold a value from 0 to 255.
    ''' </summary>
    Public Dive_Index_Array(100) As Byte

#End Region

End Module
