''' <summary>
''' Covers the dive record round trip: saving with PRIDEVIO_Database, reading back into the UDI_Vars
''' Log_ fields, listing and naming files with FilesManager and LogHeaderFile, replaying a saved
''' dive in the simulator window, and Validator's text helpers. Each test first calls
''' Harness.EnterNewFolder, so every path it builds, and every file the program writes under the
''' current folder, starts empty. PRIDEVIO_Database and UDI_Vars are shared static state, so each
''' test sets the paths and values it reads before it saves or loads; the assembly attribute in
''' Harness turns off parallel runs so these never clash.
''' </summary>
Public Class DiveRecordTests

    <Fact>
    Public Sub APCDiveIsSavedAsOneRecordThatReadsBackWithItsProfile()
        Dim folder As String = Harness.EnterNewFolder()
        PRIDEVIO_Database.dbPath = Path.Combine(folder, "Reef")
        ' The record name read at 157 is built from SN, Date, Month, Year, Hour, Minute and
        ' Dive_Counter: pcsim, 05, 12, 26, 09, 07 and 2 give pcsim_0512260907_2_.
        Dim header As New LogHeaderFile With {.SN = "pcsim", .Dive_Counter = 2, .Year = 26, .Month = 12, .Date = 5,
            .Hour = 9, .Minute = 7, .Fo2 = 32, .Eta = 9, .Conserv_level = 2, .Dive_timer = 5, .Depth_sampling = 60, .Dmax = 24.5}
        ' Only the first start value and the last end value are set, and 162 and 163 check that
        ' those two array ends survive the save.
        header.Pn_Start(0) = 2022
        header.Pn_End(8) = 3001
        ' The five points match Dive_timer 5 with 60-second sampling.
        For Each depth As Double In New Double() {-1.8, -12.5, -24.5, -6, -0.5}
            header.AddPoint(depth)
        Next

        PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(header)

        Dim record As String = File.ReadAllText(Path.Combine(folder, "Reef", "pcsim_0512260907_2_.pridevio"))
        ' Load_From_Stream_PC takes the record's text, not its path, and fills the UDI_Vars Log_
        ' fields that the asserts read.
        PRIDEVIO_Database.Load_From_Stream_PC(record)
        Assert.Equal(2, UDI_Vars.Log_Dive_number)
        Assert.Equal(32, UDI_Vars.Log_Fo2)
        Assert.Equal(9, UDI_Vars.Log_Eta)
        Assert.Equal(2022, UDI_Vars.Log_Start_Pn(0))
        Assert.Equal(3001, UDI_Vars.Log_End_Pn(8))
        Assert.Equal(24.5, UDI_Vars.Log_Dmax)
        ' The replay reads one point a minute from the first, as positive depths, then the surface.
        Assert.Equal(New Double() {1.8, 12.5, 24.5, 6, 0.5, 0}, UDI_Vars.Log_Depth.Take(6).ToArray())

        ' A shorter dive saved under the same name replaces the record whole.
        header.Dive_timer = 1
        ' RemoveRange(1, 4) leaves only the first point, -1.8, which matches the one-minute
        ' Dive_timer.
        header.Depths.RemoveRange(1, 4)
        PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(header)
        PRIDEVIO_Database.dbPath = Path.Combine(folder, "Fresh")
        ' The fresh folder holds only the short dive, so equal text proves that the resave into
        ' Reef left no tail of the longer record.
        PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(header)
        Assert.Equal(File.ReadAllText(Path.Combine(folder, "Fresh", "pcsim_0512260907_2_.pridevio")), File.ReadAllText(Path.Combine(folder, "Reef", "pcsim_0512260907_2_.pridevio")))
    End Sub

    <Fact>
    Public Sub AUDILogIsSavedWithTheValuesItEndedWith()
        Dim folder As String = Harness.EnterNewFolder()
        PRIDEVIO_Database.dbPath = folder
        ' Save_Dive files the record in a subfolder named after Log_SN_str, as the path read at
        ' 189 shows.
        PRIDEVIO_Database.dbIndexFName = Path.Combine(folder, "index.pridevio")
        UDI_Vars.Log_SN_str = "2A0100345"
        UDI_Vars.Log_Date = 2 : UDI_Vars.Log_Month = 1 : UDI_Vars.Log_Year = 25 : UDI_Vars.Log_hour = 8 : UDI_Vars.Log_Minute = 0
        UDI_Vars.Log_Dive_number = 7
        UDI_Vars.Log_Dive_Time = 1 : UDI_Vars.Log_Depth_sampling = 60
        UDI_Vars.Log_CNS_out = 12
        PRIDEVIO_Database.Save_Dive()
        ' CNS is zeroed after the save, so the 12 asserted at 190 can only come from the record.
        UDI_Vars.Log_CNS_out = 0
        PRIDEVIO_Database.Load_From_Stream_UDI(File.ReadAllText(Path.Combine(folder, "2A0100345", "2A0100345_0201250800_7_.pridevio")))
        Assert.Equal(12, UDI_Vars.Log_CNS_out)
    End Sub

    <Fact>
    Public Sub TheDiveFoldersListGroupsAndDivesAndLoadARecord()
        Dim folder As String = Harness.EnterNewFolder()
        For Each name As String In New String() {"Wreck\pcsim_0512260907_1_", "Wreck\pcsim_0512261130_2_", "Reef\pcsim_0112250800_1_"}
            ' Names use a backslash and are split with Replace, so the same layout is built on any
            ' path separator.
            Dim file As String = Path.Combine(FilesManager.GetPCSimulationsDirectory(), name.Replace("\", Path.DirectorySeparatorChar) & ".pridevio")
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, name)
        Next

        Assert.Equal(Path.Combine(folder, "PCSimulations"), FilesManager.GetPCSimulationsDirectory())
        ' Reef comes first although it was created last.
        Assert.Equal(New String() {"Reef", "Wreck"}, FilesManager.GetPCSimulationsList())
        Assert.Equal(New String() {"pcsim_0512260907_1_", "pcsim_0512261130_2_"}, FilesManager.GetPCSimulationFilesList("Wreck"))
        ' LoadPCSimulation returns the file's text, which was written as the name itself.
        Assert.Equal("Wreck\pcsim_0512261130_2_", FilesManager.LoadPCSimulation("Wreck", "pcsim_0512261130_2_"))
        ' No UDI logs folder exists, and the list is empty instead of an error.
        Assert.Empty(FilesManager.GetUDILogsList())

        ' The ten digits before the trailing counter become DD/MM/YY - HH:MM, then the counter. A
        ' prefix with underscores of its own still works, and a name without the pattern comes
        ' back unchanged.
        Assert.Equal("05/12/26 - 11:30 - 2", LogHeaderFile.NameToDateTimeIndex("pcsim_0512261130_2_"))
        Assert.Equal("01/12/25 - 08:00 - 13", LogHeaderFile.NameToDateTimeIndex("2A_01_0112250800_13_"))
        Assert.Equal("notes", LogHeaderFile.NameToDateTimeIndex("notes"))
    End Sub

    <Fact>
    Public Sub ASavedPCDiveReplaysInTheSimulatorAndTheCursorShowsEachPoint()
        Harness.EnterNewFolder()
        ' With no unit plugged in, replay runs on the saved record alone.
        Harness.UnplugUDI()
        PRIDEVIO_Database.dbPath = Path.Combine(FilesManager.GetPCSimulationsDirectory(), "Reef")
        Dim header As New LogHeaderFile With {.SN = "pcsim", .Dive_Counter = 1, .Year = 26, .Month = 1, .Date = 2,
            .Hour = 10, .Minute = 0, .Fo2 = 21, .Dive_timer = 5, .Depth_sampling = 60, .Dmax = 20}
        For Each depth As Double In New Double() {-2, -10, -20, -15, -5, -1}
            header.AddPoint(depth)
        Next
        PRIDEVIO_Database.Save_Dive_From_LogHeaderFile(header)

        Using main As New itsDiveSimMainWindow
            main.Show()
            main.OnPCSimulationDiveDisplay("Reef", FilesManager.GetPCSimulationFilesList("Reef")(0))
            Dim sim As DiveSimulatorWindow = main.itsDiveSimulatorWindow
            ' Six saved points plus a closing surface point give 7, and cursor positions 0 to 6
            ' select each one.
            Assert.Equal(7, sim.itsDiveDepthGraph.PointsCount())
            Assert.True(sim.trackCursor.Visible)
            Assert.Equal(6, sim.trackCursor.Maximum)
            Assert.Equal("2.0", UDI_Vars.Global_Depth)
            ' In feet the depth keeps its metres for the display to convert.
            Harness.Raise(sim, "btnChange_Click")
            sim.trackCursor.Value = 1
            ' Each cursor step is one minute: point 1 shows the second depth, a dive time of 1 and
            ' the diving state, while point 6 is the surface with state 0.
            Assert.Equal("10.0", UDI_Vars.Global_Depth)
            Assert.Equal("5", UDI_Vars.Global_Time_To_Surf)
            Assert.Equal(1, UDI_Vars.Global_Dive_Time)
            Assert.Equal(1, UDI_Vars.Dive_state)
            sim.trackCursor.Value = 6
            Assert.Equal("0.0", UDI_Vars.Global_Depth)
            Assert.Equal(0, UDI_Vars.Dive_state)
        End Using
    End Sub

    <Fact>
    Public Sub TimesShowAsHoursAndMinutesAndOnlyLatinTextPasses()
        ' Minutes become HH:MM, and hours do not wrap at 24: 1505 is 25 hours 5 minutes.
        Assert.Equal("01:34", Validator.GetTimeString(94))
        Assert.Equal("00:00", Validator.GetTimeString(0))
        Assert.Equal("25:05", Validator.GetTimeString(1505))

        ' Punctuation, digits, spaces and the empty string pass; a Greek letter or an accented
        ' Latin letter fails.
        Assert.True(Validator.IsLatinName("Dive safe, 1st!"))
        Assert.True(Validator.IsLatinName(""))
        Assert.False(Validator.IsLatinName("Ωmega"))
        Assert.False(Validator.IsLatinName("Zoë"))
    End Sub

End Class
