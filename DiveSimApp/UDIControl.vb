' Shows the dive computer display as one of five sub-panels (not diving, start of dive,
' decompression dive, safety stop, deep stop), with overlays on top of it: a dive speed bar,
' ceiling arrows, violation pictures and a gauge-mode mask. When the control loads, the not-diving
' panel is shown. Each Show method hides the other four panels, so only one panel is visible after
' any of them runs. The arrow and violation methods read the shared UDI_Vars.Gauge_Mode_State, and
' in gauge mode it overrides the values the caller passed in.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class UDIControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub UDIControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts on the not-diving panel so one panel is visible before any caller picks a state.
        ShowNotDive()
    End Sub


#Region "  USER INTERFACE (the d) "

    Public Sub ShowNotDive()
        itsUdiControl_StartDive.Visible = False
        itsUdiControl_DecoDive.Visible = False
        itsUdiControl_SafetyStop.Visible = False
        itsUdiControl_DeepStop.Visible = False
        ' Every Show method moves its panel to the origin, so the active panel always takes the
        ' same spot whatever its position in the designer.
        itsUdiControl_NotDive.Location = New System.Drawing.Point(0, 0)
        itsUdiControl_NotDive.Visible = True
    End Sub

    Public Sub ShowStartDive()
        itsUdiControl_NotDive.Visible = False
        itsUdiControl_DecoDive.Visible = False
        itsUdiControl_SafetyStop.Visible = False
        itsUdiControl_DeepStop.Visible = False
        itsUdiControl_StartDive.Location = New System.Drawing.Point(0, 0)
        itsUdiControl_StartDive.Visible = True
    End Sub

    Public Sub ShowDecoDive()
        itsUdiControl_NotDive.Visible = False
        itsUdiControl_StartDive.Visible = False
        itsUdiControl_SafetyStop.Visible = False
        itsUdiControl_DeepStop.Visible = False
        itsUdiControl_DecoDive.Location = New System.Drawing.Point(0, 0)
        itsUdiControl_DecoDive.Visible = True
    End Sub

    Public Sub ShowSafetyStop()
        itsUdiControl_NotDive.Visible = False
        itsUdiControl_StartDive.Visible = False
        itsUdiControl_DecoDive.Visible = False
        itsUdiControl_DeepStop.Visible = False
        itsUdiControl_SafetyStop.Location = New System.Drawing.Point(0, 0)
        itsUdiControl_SafetyStop.Visible = True
    End Sub
    Public Sub ShowDeepStop()
        itsUdiControl_NotDive.Visible = False
        itsUdiControl_StartDive.Visible = False
        itsUdiControl_DecoDive.Visible = False
        itsUdiControl_SafetyStop.Visible = False
        itsUdiControl_DeepStop.Location = New System.Drawing.Point(0, 0)
        itsUdiControl_DeepStop.Visible = True
    End Sub
#End Region

#Region "Dive speed"
    Sub SetDiveSpeed(ByVal speed As Short, ByVal Mode As Short)

        ' The UDI simulator always hides the bar, and so does any speed outside 1 to 10.
        If Mode = MODE_UDI_SIMULATOR Then speed = 0
        If speed <= 0 Then
            DiveSpeed.Visible = False
            Exit Sub
        End If
        If speed > 10 Then
            DiveSpeed.Visible = False
            Exit Sub
        End If
        ' The bar's bottom edge stays at y=120. For example, speed 10 gives delta_Y 0, so y=32 and
        ' height 88, and speed 1 gives delta_Y 72, so y=104 and height 16.
        Dim delta_Y As Short = 8 * (10 - speed)
        DiveSpeed.Visible = True
        DiveSpeed.Location = New System.Drawing.Point(240, 32 + delta_Y)
        DiveSpeed.Size = New System.Drawing.Size(9, 88 - delta_Y)

    End Sub

#End Region

#Region " Set Arrow State                                          "
    Public Sub SetArrowState(ByVal arrow_state As Short, ByVal theDiveSimWnd As DiveSimulatorWindow)
        ' -1 = nothing; 0 = nothing? 1 = both, 2 = up, 3 = down

        If UDI_Vars.Gauge_Mode_State Then arrow_state = 0

        If arrow_state = 1 Then
            PictureCeilDown.Visible = True
            PictureCeilUp.Visible = True

        ElseIf arrow_state = 2 Then
            ' IF NOT EXITING VIA UP ARROW AND NOT IN SLOW MOTION SOUND ALARM
            If UDI_Vars.Mode <> MODE_UDI_SIMULATOR Or Not theDiveSimWnd.tmrTime.Enabled Then Call Sounds.SoundCaution()
            PictureCeilDown.Visible = True
            PictureCeilUp.Visible = False
        ElseIf arrow_state = 3 Then
            PictureCeilDown.Visible = False
            PictureCeilUp.Visible = True
        Else
            PictureCeilDown.Visible = False
            PictureCeilUp.Visible = False
        End If

    End Sub

#End Region '********************************************************
#Region " Show_Deco_Violation(FatalFlag)                           "
    Sub ShowDecoViolation(ByVal Fatal_Flag As Boolean, ByVal PPO2_Flag As Boolean, ByVal UDISim_Flag As Boolean)

        ' All three pictures are hidden first, so at most one of them is visible when the method
        ' returns.
        Me.pictureUDISimulation.Visible = False
        Me.pictureDecoViolation.Visible = False
        Me.picturePPO2Violation.Visible = False

        ' In gauge mode only the gauge picture shows, and all three flags are ignored.
        If UDI_Vars.Gauge_Mode_State Then
            Me.pictureGaugeMode.Visible = True
        Else
            pictureGaugeMode.Visible = False
            ' The simulation flag returns with every violation picture hidden.
            If UDISim_Flag Then
                pictureUDISimulation.Visible = False
                Exit Sub
            End If
            ' A PPO2 violation takes precedence: Fatal_Flag is read only when PPO2_Flag is False,
            ' and on the PPO2 path the picture is always set visible.
            If Not PPO2_Flag Then
                Me.pictureDecoViolation.Visible = Fatal_Flag
            Else
                Me.picturePPO2Violation.Visible = PPO2_Flag
            End If
        End If



    End Sub
#End Region
    Sub MaskSurfaceForGaugeMode(ByVal Gauge_Flag As Boolean)

        ' After these steps the mask's visibility equals Gauge_Flag.
        Me.MaskSurfac4Gage.Visible = False

        If Gauge_Flag Then
            MaskSurfac4Gage.Visible = True
        End If

    End Sub

End Class
