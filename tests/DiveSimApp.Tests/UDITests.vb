Public Class UDITests

    <Fact>
    Public Sub TheMainWindowWatchesTheConnectionAndShowsTheUDISerial()
        Harness.EnterNewFolder()
        ' Starts unplugged so the first state is known.
        Harness.UnplugUDI()
        Using main As New itsDiveSimMainWindow
            main.Show()
            Assert.False(UDI_Vars.isUDIConnected)
            Assert.False(main.lblUdiSn.Visible)

            Harness.PlugInUDI("serial 2B0200777")
            ' Plugging in alone changes nothing until the check timer's handler runs.
            Harness.Raise(main, "timeCheckUDIConnection_Tick")
            Assert.True(UDI_Vars.isUDIConnected)
            Assert.True(main.lblUdiSn.Visible)
            Assert.Equal("2B0200777", main.lblUdiSn.Text)

            Harness.UnplugUDI()
            ' The removal is seen by timerResetConnection_Tick, not by the check timer.
            Harness.Raise(main, "timerResetConnection_Tick")
            Assert.False(UDI_Vars.isUDIConnected)
            Assert.False(main.lblUdiSn.Visible)

            ' A serial that begins with N shows with an O in front.
            Harness.PlugInUDI("serial N0100345")
            Harness.Raise(main, "timeCheckUDIConnection_Tick")
            Assert.Equal("ON0100345", main.lblUdiSn.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheUDISimulatorShowsTheUnitsSettingsAndEachPollShowsItsDive()
        Harness.EnterNewFolder()
        Harness.PlugInUDI("settings 32 1 0 73")
        Using main As New itsDiveSimMainWindow
            main.Show()
            Harness.Raise(main, "btnUDISimulator_Click")
            Assert.True(UDI_Vars.Gauge_Mode_State)
            ' Going back to the PC simulator and reopening the UDI simulator makes it read the
            ' settings again. Only the last settings value differs, 73 then 9, and gauge mode goes
            ' from on to off.
            Harness.Raise(main, "btnPCSimulator_Click")
            Harness.PlugInUDI("settings 32 1 0 9")
            Harness.Raise(main, "btnUDISimulator_Click")
            Assert.False(UDI_Vars.Gauge_Mode_State)
            Dim sim As DiveSimulatorWindow = main.itsDiveSimulatorWindow
            Assert.Equal(UDI_Vars.MODE_UDI_SIMULATOR, UDI_Vars.Mode)
            ' Read_Dive_Settings: fO2 32 %, altitude index 1, conservatism 0, salt water and deep stops.
            Assert.Equal(32, sim.sclEAN.Value)
            Assert.Equal(1, sim.Altitude_Combo.SelectedIndex)
            ' The unit's conservatism 0 shows as index 4 of Conserv_level.
            Assert.Equal(4, sim.Conserv_level.SelectedIndex)
            Assert.True(sim.Check2.Checked)
            Assert.True(sim.Deep_stop_En.Checked)
            ' At the surface the status register raises no stop and no arrow.
            RGBM_PRIDEVIO.ReadParameters(sim)
            Assert.Equal(0, UDI_Vars.Safety_Stop_state)
            Assert.Equal(0, UDI_Vars.Arrows_state)

            For i As Integer = 1 To 10
                sim.cmdDown_Click(Nothing, Nothing)
            Next
            ' This mode follows the unit in real time, so the test sleeps, and the depth check at
            ' 556 is a loose range.
            Threading.Thread.Sleep(3000)
            ' In feet the depth keeps its metres for the display to convert.
            Harness.Raise(sim, "btnChange_Click")
            sim.Update_vars()
            ' The unit's depth is divided by 256 and shown to one decimal.
            Assert.Equal(FormatNumber(UDI_Vars.UDI_Depth / 256, 1), UDI_Vars.Global_Depth)
            Assert.InRange(CDbl(UDI_Vars.Global_Depth), 8, 30)
            Assert.Equal(1, UDI_Vars.Dive_state)
            Assert.True(sim.isDivingInProcess)
            Assert.True(sim.itsDiveDepthGraph.PointsCount() >= 2)
            ' No serial line was plugged in, so the serial comes from the shipped data file.
            Assert.Equal("2A0100345", sim.itsCurrentLogHeaderFile.SN)
        End Using
    End Sub

    <Fact>
    Public Sub CheckedDivesAreDownloadedIntoTheUDILogbookAndReplayTheirOwnProfiles()
        Harness.EnterNewFolder()
        ' Slot 30 is dive 5 of the UDI's second page of 25.
        ' Its control register flags a fatal PPO2 error.
        Harness.PlugInUDI("dive 30 7 2025-01-02 08:00 60 21 0 2 42", "depths 3 9 12 9 4 1")
        Using main As New itsDiveSimMainWindow
            main.Show()
            Harness.Raise(main, "btnManageUDI_Click")
            Dim manage As ManageUDILogWindow = main.itsManageUDILogWindow
            Assert.True(manage.Visible)
            ' Only item 4 comes from the added dive line; the other four come from the shipped
            ' data. Log numbers are shown with two digits.
            Assert.Equal(5, manage.listLogs.Items.Count)
            Assert.Equal("18/05/24 - 09:42 - 41", manage.listLogs.Items(1).Text)
            Assert.Equal("02/01/25 - 08:00 - 07", manage.listLogs.Items(4).Text)

            ' With nothing checked, no file is written, yet the database window still opens.
            Harness.Raise(manage, "btnGetFromUDI_Click")
            Assert.Empty(FilesManager.GetUDILogsList())
            Assert.True(main.itsDatabaseWindow.Visible)

            Harness.Raise(main, "btnManageUDI_Click")
            Assert.True(manage.Visible)
            manage.listLogs.Items(1).Checked = True
            manage.listLogs.Items(4).Checked = True
            Harness.Raise(manage, "btnGetFromUDI_Click")
            Dim dives() As String = FilesManager.GetUDILogFilesList("2A0100345")
            ' The files are listed in name order, so the January dive comes before the May one.
            Assert.Equal(New String() {"2A0100345_0201250800_7_", "2A0100345_1805240942_41_"}, dives)

            main.OnUDILogDiveDisplay("2A0100345", dives(0))
            ' The six plugged-in depths are followed by a closing surface point of 0.
            Assert.Equal(New Double() {3, 9, 12, 9, 4, 1, 0}, UDI_Vars.Log_Depth.Take(7).ToArray())
            Assert.Equal(7, main.itsDiveSimulatorWindow.itsDiveDepthGraph.PointsCount())
            main.OnUDILogDiveDisplay("2A0100345", dives(1))
            ' The second log replays its own profile from the shipped data, not the first one's.
            Assert.Equal(18, UDI_Vars.Log_Dmax)
            Assert.Equal(2, UDI_Vars.Log_Depth(0))
            ' A clean log after the flagged one replays its recommended safety stop.
            Assert.Contains(3S, UDI_Vars.Mem_Recommended_stop)
        End Using
    End Sub

    <Fact>
    Public Sub LogWordsAreSignedAndBigEndian()
        ' Each word is two bytes, high byte first, read as signed 16-bit: FF FE is -2, 01 00 is
        ' 256, 7F FF is 32767 and 80 00 is -32768.
        Dim bytes() As Byte = {&HFF, &HFE, &H1, &H0, &H7F, &HFF, &H80, &H0}
        Assert.Equal(-2, RGBM_PRIDEVIO.Log_Str2Int(bytes, 0))
        Assert.Equal(256, RGBM_PRIDEVIO.Log_Str2Int(bytes, 2))
        Assert.Equal(32767, RGBM_PRIDEVIO.Log_Str2Int(bytes, 4))
        Assert.Equal(-32768, RGBM_PRIDEVIO.Log_Str2Int(bytes, 6))
    End Sub

End Class
