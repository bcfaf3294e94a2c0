Public Class UDISoftwareUpdateTests

    ''' <summary>
    ''' A firmware file: version name, micro page count, DSP file name, DSP page count, then the
    ''' micro pages and the DSP pages of 256 bytes.
    ''' </summary>
    Private Shared Function MakeUdiFile(ByVal folder As String, ByVal version As String, ByVal microPages As Integer, ByVal dspPages As Integer) As String
        Dim data(44 + 256 * (microPages + dspPages) - 1) As Byte
        Text.Encoding.ASCII.GetBytes(version.PadRight(20)).CopyTo(data, 0)
        data(21) = CByte(microPages)
        Text.Encoding.ASCII.GetBytes("DSP.BIN".PadRight(20)).CopyTo(data, 22)
        data(43) = CByte(dspPages)
        For i As Integer = 44 To data.Length - 1
            data(i) = CByte((i * 7) Mod 256)
        Next
        Dim file As String = Path.Combine(folder, version & ".udi")
        IO.File.WriteAllBytes(file, data)
        Return file
    End Function

    ''' <summary>
    ''' The firmware folder is UDI under the Path of the program's registry key.
    ''' </summary>
    Private Shared Function EnterFirmwareFolder() As String
        Dim folder As String = Harness.EnterNewFolder()
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\PRIDEVIO\DiveSim")
            key.SetValue("Path", folder)
        End Using
        Return Directory.CreateDirectory(Path.Combine(folder, "UDI")).FullName
    End Function

    <Fact>
    Public Sub FindUdiFileTakesTheFileOfTheUnitsFamily()
        Dim udi As String = EnterFirmwareFolder()
        Dim udiFile As String = MakeUdiFile(udi, "PRIDEVIO-A002-09", 1, 1)
        Dim russianFile As String = MakeUdiFile(udi, "PRIDEVIO-AO02-09", 1, 1)
        Dim boatFile As String = MakeUdiFile(udi, "PRIDEVIO-B002-09", 1, 1)
        IO.File.WriteAllText(Path.Combine(udi, "notes.udi"), "not firmware")

        Harness.PlugInUDI()
        UsbPort.InitialPort()
        Assert.Equal(udiFile, Program.FindUdiFile(True))
        Harness.PlugInUDI("serial N0100345")
        Assert.Equal(russianFile, Program.FindUdiFile(True))
        Harness.PlugInUDI("serial B0100345", "version PRIDEVIO-B002-07")
        Assert.Equal(boatFile, Program.FindUdiFile(True))
        ' A boat unit still running a UDI's software gets nothing.
        Harness.PlugInUDI("serial B0100345")
        Assert.Equal("", Program.FindUdiFile(True))
    End Sub

    <Fact>
    Public Sub AnUpdateProgramsTheUnitWhichThenReportsTheNewVersion()
        Dim udi As String = EnterFirmwareFolder()
        Dim udiFile As String = MakeUdiFile(udi, "PRIDEVIO-A002-09", 3, 2)
        Harness.PlugInUDI()
        UsbPort.InitialPort()
        Assert.Equal("PRIDEVIO-A002-07", UsbPort.Read_Software_Ver().Trim())

        Assert.Equal("PRIDEVIO-A002-09", Program.StartProgram(udiFile, Nothing))
        Assert.Equal("PRIDEVIO-A002-09", UsbPort.Read_Software_Ver().Trim())

        ' A unit that never answers the boot loader's reset fails the update instead of hanging it.
        Harness.UnplugUDI()
        Assert.Throws(Of UsbPort.Exception_UdiConnectionFailed)(Sub() Program.ProgramUDI(Nothing))
    End Sub

End Class
