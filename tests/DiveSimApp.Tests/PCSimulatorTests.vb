''' <summary>
''' Runs whole simulated dives in the PC simulator by calling its timer handler directly, so a test
''' advances time exactly and never waits on a real clock. The first test goes through descent,
''' level, ascent, the safety stop and its explanation, the surface interval dialog and a second
''' dive, then saves the first dive and loads it back. The second test checks the arrow state once
''' the depth passes the oxygen depth limit.
''' </summary>
Public Class PCSimulatorTests

    ''' <summary>
    ''' Each call raises tmrTime_Tick once, standing for one second of dive time.
    ''' </summary>
    Private Shared Sub Tick(ByVal sim As DiveSimulatorWindow, ByVal seconds As Integer)
        For i As Integer = 1 To seconds
            Harness.Raise(sim, "tmrTime_Tick")
        Next
    End Sub

    <Fact>
    Public Sub ADiveRunsOnTheTimerStopsForTheSafetyStopAndTheSurfaceIntervalStartsTheNextDive()
        Dim folder As String = Harness.EnterNewFolder()
        Dim main As New itsDiveSimMainWindow
        main.Show()
        Dim sim As DiveSimulatorWindow = main.itsDiveSimulatorWindow
        sim.Conserv_level.SelectedIndex = 4

        For i As Integer = 1 To 10
            sim.cmdDown_Click(Nothing, Nothing)
        Next
        Tick(sim, 150)
        ' The range allows for the last tick overshooting the target depth.
        Assert.InRange(UDI_Vars.d, 24.5, 25.5)
        Assert.True(sim.isDivingInProcess)
        Assert.Equal(1, UDI_Vars.Dive_state)
        Assert.Equal("25.0", UDI_Vars.Global_Depth)
        Assert.True(sim.itsDiveDepthGraph.PointsCount() >= 3)

        ' cmdLevel holds the depth while 300 ticks pass.
        sim.cmdLevel_Click(Nothing, Nothing)
        Tick(sim, 300)
        For i As Integer = 1 To 10
            sim.cmdUp_Click(Nothing, Nothing)
        Next
        Dim ticks As Integer = 0
        ' The loop stops after 200 ticks, so a stop that never starts fails the assert below
        ' instead of hanging the test.
        Do While UDI_Vars.Safety_Stop_state = 0 And ticks < 200
            Tick(sim, 1)
            ticks += 1
        Loop
        ' The safety stop pauses the dive and explains itself.
        Assert.Equal(1, UDI_Vars.Safety_Stop_state)
        Dim depthAtStop As Double = UDI_Vars.d
        Tick(sim, 20)
        ' The depth is unchanged after 20 ticks, which shows that the stop pauses the descent
        ' rate.
        Assert.Equal(depthAtStop, UDI_Vars.d)
        Dim explain As StopExplainForm = Application.OpenForms.OfType(Of StopExplainForm)().Last()
        Assert.True(explain.Visible)
        Assert.Equal("Safety stop starts!!!", explain.lblMessage.Text)

        ' Resuming hides the explanation form and lets the ascent continue to the surface.
        Harness.Raise(sim, "cmdStopPlay_Click")
        Assert.False(explain.Visible)
        Tick(sim, 250)
        ' Back at the surface the dive ends and the surface interval is asked for.
        Dim sitDialog As SITDialog = Application.OpenForms.OfType(Of SITDialog)().Last()
        Assert.True(sitDialog.Visible)
        Assert.Equal(1, UDI_Vars.Dive_counter)

        sitDialog.hoursPicker.Value = 1
        ' One hour in the dialog shows as 01:00 and puts the finished dive into itsDivesList.
        Harness.Raise(sitDialog, "btnYes_Click")
        ' The next dive scales the slowest compartment's M-value by the conservatism once.
        Assert.Equal(0.9 * UDI_Vars.M0(8), UDI_Vars.MM0(8), 6)
        Assert.Equal(1, sim.itsDivesList.Count)
        Assert.Equal("01:00", sim.itsUdiControl.itsUdiControl_NotDive.SIT.Text)

        For i As Integer = 1 To 10
            sim.cmdDown_Click(Nothing, Nothing)
        Next
        Tick(sim, 60)
        ' The second dive joins the list while it is still in progress.
        Assert.Equal(2, sim.itsDivesList.Count)
        Assert.Equal(1, UDI_Vars.Dive_state)

        ' Each dive is saved as a record of its own that replays the profile that was dived.
        PRIDEVIO_Database.dbPath = Path.Combine(folder, "Two dives")
        Dim first As DiveSimFilesSystem.LogHeaderFile = sim.itsDivesList(0)
        PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(first)
        Assert.Equal(1, Directory.GetFiles(PRIDEVIO_Database.dbPath).Length)
        PRIDEVIO_Database.Load_From_Stream_PC(File.ReadAllText(Directory.GetFiles(PRIDEVIO_Database.dbPath)(0)))
        Assert.Equal(UDI_Vars.Log_Dive_Time, first.Dive_timer)
        ' f0 is kept in 1/4096 units, as at the start of the dive.
        Assert.InRange(first.f0_out, 2048, 4096)
        For i As Integer = 0 To 2
            ' Depths are held negative in the header and loaded back positive, and the third
            ' argument is the precision in decimal places.
            Assert.Equal(-CDbl(first.Depths(i)), UDI_Vars.Log_Depth(i), 6)
        Next
        ' The window is closed only when every assert passes.
        main.Close()
    End Sub

    <Fact>
    Public Sub DeeperThanTheOxygenLimitTheUpArrowShows()
        Harness.EnterNewFolder()
        Using main As New itsDiveSimMainWindow
            main.Show()
            Dim sim As DiveSimulatorWindow = main.itsDiveSimulatorWindow
            ' Raising sclEAN, the fO2 slider, makes O2_Max_depth shallow enough for a 130-second
            ' descent to pass it.
            sim.sclEAN.Value = 50
            For i As Integer = 1 To 10
                sim.cmdDown_Click(Nothing, Nothing)
            Next
            Tick(sim, 130)
            Assert.True(UDI_Vars.d > UDI_Vars.O2_Max_depth)
            ' Passing that limit sets Arrows_state to 2.
            Assert.Equal(2, UDI_Vars.Arrows_state)
        End Using
    End Sub

End Class
