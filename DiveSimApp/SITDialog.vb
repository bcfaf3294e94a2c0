''' <summary>
''' A borderless dialog that collects a surface interval in hours and minutes and, on confirmation,
''' feeds it into the shared UDI_Vars state and the owning simulator window.
''' SetItsDiveSimulationWindow must be called before the form loads, since Load and both button
''' handlers use the stored window. Yes stores the interval in minutes, finishes the current dive,
''' runs RGBM_PRIDEVIO.Dive_Start, then refreshes the tissue saturation bars, info labels and depth
''' graph for a new dive. No only re-enables the dive controls and finishes the dive. The picker
''' handlers keep Yes disabled while the interval is zero, and the title-bar picture lets the form
''' be dragged.
''' </summary>
Public Class SITDialog
    Dim itsSimulationWindow As DiveSimulatorWindow

    ''' <summary>
    ''' True between a mouse press and release on the title-bar picture; basePosition holds the
    ''' press point in that picture's coordinates so later moves become offsets.
    ''' </summary>
    Dim isMoving As Boolean
    Dim basePosition As Point

    Public Sub SetItsDiveSimulationWindow(ByVal dive_window As DiveSimulatorWindow)
        Me.itsSimulationWindow = dive_window
    End Sub

    Private Sub SITDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds a window outline with rounded top corners: rows 0 to 6 are one-pixel strips inset
        ' by 7, 5, 4, 3, 2, 1 and 1 pixels on each side, and everything from row 7 down is full
        ' width. With a width of 200, row 0 runs from x=7 to x=193.
        Dim graphicPath As New System.Drawing.Drawing2D.GraphicsPath
        graphicPath.AddRectangle(New Rectangle(7, 0, Me.Width - 14, 1))
        graphicPath.AddRectangle(New Rectangle(5, 1, Me.Width - 10, 1))
        graphicPath.AddRectangle(New Rectangle(4, 2, Me.Width - 8, 1))
        graphicPath.AddRectangle(New Rectangle(3, 3, Me.Width - 6, 1))
        graphicPath.AddRectangle(New Rectangle(2, 4, Me.Width - 4, 1))
        graphicPath.AddRectangle(New Rectangle(1, 5, Me.Width - 2, 1))
        graphicPath.AddRectangle(New Rectangle(1, 6, Me.Width - 2, 1))
        graphicPath.AddRectangle(New Rectangle(0, 7, Me.Width, Me.Height - 7))
        Me.Region = New Region(graphicPath)

        isMoving = False

        itsSimulationWindow.EnableDiveConfig(True)

    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click


        itsSimulationWindow.cmdDown.Enabled = True
        itsSimulationWindow.cmdUp.Enabled = True
        itsSimulationWindow.beeped = False

        ' Interval in minutes, so 1 hour and 30 minutes gives 1*60+30 = 90. SIT_del keeps this
        ' value for the labels and Global_SIT below.
        UDI_Vars.SIT = ((hoursPicker.Value * 60 + minutesPicker.Value))
        UDI_Vars.SIT_del = UDI_Vars.SIT
        ' The dive is finished, Dive_Start then runs with the new SIT, and only after that are Pn,
        ' Time2fly_Text, Cns and f0 read for display.
        itsSimulationWindow.FinishCurrentDivePC()

        RGBM_PRIDEVIO.Dive_Start(itsSimulationWindow)


        ' Each compartment's saturation is Pn's excess over Ps as a rounded percentage of MM0
        ' minus Ps, and is 0 when Pn is below Ps. For example, Pn 1.2, Ps 0.8 and MM0 2.8 give
        ' round(100*0.4/2.0) = 20.
        For M = 0 To UDI_Vars.Nd - 1
            Dim percentage_saturation As Double
            If UDI_Vars.Pn(M) < UDI_Vars.Ps Then
                percentage_saturation = 0
            Else
                percentage_saturation = Math.Round(100 * (UDI_Vars.Pn(M) - UDI_Vars.Ps) / (UDI_Vars.MM0(M) - UDI_Vars.Ps))
            End If
            itsSimulationWindow.itsTissueSaturationGraph.SetTissueSaturationPercentage(M, percentage_saturation)
        Next

        UDI_Vars.Global_SIT = CType(UDI_Vars.SIT_del, String)
        UDI_Vars.Global_Time2fly = CType(UDI_Vars.Time2fly_Text, String)

        ' Time to fly is held in minutes and shown as hours and minutes, so 135 is shown as "2 :
        ' 15".
        itsSimulationWindow.frmMoreInf.lblTimeToFly.Text = Int(UDI_Vars.Time2fly_Text / 60) & " : " & Int(UDI_Vars.Time2fly_Text Mod 60)
        itsSimulationWindow.frmMoreInf.lblTotalSIT.Text = CStr(UDI_Vars.total_sit)
        itsSimulationWindow.frmMoreInf.lblSIT.Text = CStr(UDI_Vars.SIT_del)
        itsSimulationWindow.lblTimeToSurface.Text = CStr(UDI_Vars.SIT_del)


        itsSimulationWindow.frmMoreInf.lblCns.Text = FormatNumber(UDI_Vars.Cns, 2)
        itsSimulationWindow.frmMoreInf.lblf0.Text = FormatNumber(UDI_Vars.f0, 2)

        ' Resets the depth readout, the graph scale and the axis labels to their surface layout,
        ' and zeroes the clock and the maximum depth for the next dive.
        itsSimulationWindow.lblCurDepth.Text = 0
        itsSimulationWindow.itsDiveDepthGraph.FixedPoints = 21
        itsSimulationWindow.lblTime2.Text = 10
        itsSimulationWindow.lblTime3.Text = 20
        itsSimulationWindow.itsDiveDepthGraph.MinValue = -30
        itsSimulationWindow.Label010.Text = 10
        itsSimulationWindow.Label020.Text = 20
        itsSimulationWindow.Label030.Text = 30

        itsSimulationWindow.curTime = 0
        UDI_Vars.maxDepth = 0

        itsSimulationWindow.itsUdiControl.itsUdiControl_NotDive.SIT.Text = DiveSimFilesSystem.Validator.GetTimeString(UDI_Vars.Global_SIT)

        Me.Hide()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ' Declining skips Dive_Start and the display refresh. It unlocks the depth buttons and
        ' dive settings, finishes the dive and shows Save.
        itsSimulationWindow.cmdDown.Enabled = True
        itsSimulationWindow.cmdUp.Enabled = True
        itsSimulationWindow.Conserv_level.Enabled = True
        itsSimulationWindow.Check2.Enabled = True
        itsSimulationWindow.Altitude_Combo.Enabled = True
        itsSimulationWindow.sclEAN.Enabled = True
        itsSimulationWindow.Deep_stop_En.Enabled = True
        itsSimulationWindow.Max_depth_txt.Enabled = True
        itsSimulationWindow.FinishCurrentDivePC()
        itsSimulationWindow.btnSave.Visible = True
        Me.Hide()

    End Sub


    Private Sub minutesPicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minutesPicker.ValueChanged

        ' Reaching 60 minutes carries one hour and sets minutes to 0. Setting the value raises
        ' this handler again, which then only rechecks the zero case.
        If (minutesPicker.Value = 60) Then
            hoursPicker.Value = hoursPicker.Value + 1
            minutesPicker.Value = 0
        End If

        ' A zero interval disables Yes and shows the prompt label. The same check is repeated in
        ' the hours handler and both KeyUp handlers.
        If ((minutesPicker.Value = 0) And (hoursPicker.Value = 0)) Then
            btnYes.Enabled = False
            lblPlease.Visible = True
        Else
            btnYes.Enabled = True
            lblPlease.Visible = False
        End If

    End Sub

    Private Sub hoursPicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hoursPicker.ValueChanged
        If ((minutesPicker.Value = 0) And (hoursPicker.Value = 0)) Then
            btnYes.Enabled = False
            lblPlease.Visible = True
        Else
            btnYes.Enabled = True
            lblPlease.Visible = False
        End If
    End Sub

    Private Sub PictuteTitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictuteTitleBar.MouseDown
        isMoving = True
        basePosition = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Moves the form by the pointer's shift from the press point. Because the picture moves with
    ''' the form, the press point stays under the cursor.
    ''' </summary>
    Private Sub PictuteTitleBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictuteTitleBar.MouseMove
        If isMoving Then
            Me.Left = Me.Left + (e.X - basePosition.X)
            Me.Top = Me.Top + (e.Y - basePosition.Y)
        End If
    End Sub

    Private Sub PictuteTitleBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictuteTitleBar.MouseUp
        isMoving = False
    End Sub

Private Sub hoursPicker_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles hoursPicker.KeyDown

End Sub

Private Sub hoursPicker_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles hoursPicker.KeyPress

End Sub

''' <summary>
''' Rechecks for a zero interval on key release, which covers values typed into the hours picker.
''' </summary>
Private Sub hoursPicker_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles hoursPicker.KeyUp

    If ((minutesPicker.Value = 0) And (hoursPicker.Value = 0)) Then
        btnYes.Enabled = False
        lblPlease.Visible = True
    Else
        btnYes.Enabled = True
        lblPlease.Visible = False
    End If


End Sub

''' <summary>
''' Same zero-interval check for values typed into the minutes picker.
''' </summary>
Private Sub minutesPicker_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles minutesPicker.KeyUp

    If ((minutesPicker.Value = 0) And (hoursPicker.Value = 0)) Then
        btnYes.Enabled = False
        lblPlease.Visible = True
    Else
        btnYes.Enabled = True
        lblPlease.Visible = False
    End If


End Sub
End Class
