' Updates a UDI device's firmware from a .udi file over a serial link, working from the `files`
' helpers and the shared UDI_Vars fields. FindUdiFile reads the device's serial number and
' software version, then picks a matching .udi file from the install folder by the 20-character
' version header inside each file. StartProgram takes that file path and stores it in
' program_file, which ProgramUDI reads. It moves the device into its boot loader if needed, then
' calls ProgramUDI and ActivateUDI in that order. ProgramUDI writes DSP code before micro code,
' and each stage checks its transfer against a checksum read back from the device.
Imports DiveSimApp.files


Module Program
    Private program_file As String


    Sub wait(ByRef t As Int32)
        Threading.Thread.Sleep(t)
    End Sub

    ''' <summary>
    ''' Pumps the Windows message queue so the form and its progress bar keep redrawing during the
    ''' blocking page loops in doMicro and doDSP.
    ''' </summary>
    Sub ProcessEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses the Path value under the HKLM key when that key exists, and the application's startup
    ''' folder when it does not. If the key exists but Path is absent or empty, no combine happens
    ''' and the function returns Nothing. Directory.Exists then fails in FindUdiFile, so no file is
    ''' found.
    ''' </summary>
    Private Function UdiFolderName() As String
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\PRIDEVIO\DiveSim", False)

        Dim appPath As String = Application.StartupPath
        If Not IsNothing(regKey) Then
            appPath = CType(regKey.GetValue("Path"), String)
            regKey.Close()
        End If

        If appPath <> String.Empty Then
            UdiFolderName = IO.Path.Combine(appPath, "UDI")
        End If
        Trace.WriteLine(String.Format("UdiFolderName: {0}", UdiFolderName))

    End Function

    Public Function UdiFile_SoftwareVersion(ByVal udiFileName As String) As String
        Dim fileContents As String = files.fRead(udiFileName)
        UdiFile_SoftwareVersion = Mid(fileContents, 1, 20)
        ' Files without the "PRIDEVIO-" prefix yield an empty version and so never match in
        ' FindUdiFile.
        If Mid(UdiFile_SoftwareVersion, 1, Len("PRIDEVIO-")) <> "PRIDEVIO-" Then
            UdiFile_SoftwareVersion = String.Empty
        End If
    End Function

    ''' <summary>
    ''' Returns an empty string when the serial or version read fails, the folder is missing, or no
    ''' file fits the device family. The 200 ms pauses space out successive device reads.
    ''' </summary>
    Public Function FindUdiFile(ByVal greaterOrEqual As Boolean) As String

        FindUdiFile = String.Empty

        Dim udiSerial As String = Read_SN_Programmer()
        wait(200)

        If udiSerial <> String.Empty Then

            Dim udiSoftVersion As String = Read_Software_Ver()
            wait(200)

            If udiSoftVersion <> String.Empty Then

                Dim udiFolder As String = UdiFolderName()

                udiSerial = Update_Russian_SN(udiSerial)

                If IO.Directory.Exists(udiFolder) Then

                    Dim udiFilesDir As New IO.DirectoryInfo(udiFolder)
                    Dim udiFiles() As IO.FileInfo = udiFilesDir.GetFiles("*.udi")

                    Dim temp_udi_file_name, temp_udi_client_file_name As String
                    Dim soft_version As String

                    temp_udi_file_name = ""
                    temp_udi_client_file_name = ""

                    ' Every matching file overwrites the previous candidate, so the last match in
                    ' GetFiles order wins.
                    For Each udiFile As IO.FileInfo In udiFiles
                        Dim udiFileName As String = udiFile.FullName

                        ' Serials starting "O" or "BO" accept only AO/AT main files and BO/BT
                        ' client files. For example, header "PRIDEVIO-AT…" fills
                        ' temp_udi_file_name.
                        If Mid(udiSerial, 1, 1) = "O" Or Mid(udiSerial, 1, 2) = "BO" Then
                            soft_version = UdiFile_SoftwareVersion(udiFileName)
                            If Mid(soft_version, 1, Len("PRIDEVIO-AO")) = "PRIDEVIO-AO" Or Mid(soft_version, 1, Len("PRIDEVIO-AT")) = "PRIDEVIO-AT" Then
                                temp_udi_file_name = udiFileName
                            End If
                            If Mid(soft_version, 1, Len("PRIDEVIO-BO")) = "PRIDEVIO-BO" Or Mid(soft_version, 1, Len("PRIDEVIO-BT")) = "PRIDEVIO-BT" Then
                                temp_udi_client_file_name = udiFileName
                            End If
                        Else

                            ' All other serials accept any PRIDEVIO-A file except AO, and any
                            ' PRIDEVIO-B file except BO. BT files are still accepted here.
                            soft_version = UdiFile_SoftwareVersion(udiFileName)
                            If Mid(soft_version, 1, Len("PRIDEVIO-AO")) <> "PRIDEVIO-AO" Then

                                If Mid(soft_version, 1, Len("PRIDEVIO-A")) = "PRIDEVIO-A" Then
                                    temp_udi_file_name = udiFileName
                                End If
                            End If

                            If Mid(soft_version, 1, Len("PRIDEVIO-BO")) <> "PRIDEVIO-BO" Then
                                If Mid(soft_version, 1, Len("PRIDEVIO-B")) = "PRIDEVIO-B" Then
                                    temp_udi_client_file_name = udiFileName
                                End If
                            End If

                        End If

                    Next

                    ' The serial prefix and the device's current version family together choose
                    ' which candidate is returned. For example, serial "BO12" with device version
                    ' "PRIDEVIO-B…" returns the client file, while serial "O5" needs a device
                    ' version starting "PRIDEVIO-A".
                    If (Mid(udiSerial, 1, 1) = "O") Or (Mid(udiSerial, 1, 1) = "2") Then
                        If "PRIDEVIO-A" = Mid(udiSoftVersion, 1, Len("PRIDEVIO-A")) Then FindUdiFile = temp_udi_file_name
                    End If
                    If Mid(udiSerial, 1, 1) = "B" Then
                        If "PRIDEVIO-B" = Mid(udiSoftVersion, 1, Len("PRIDEVIO-B")) Then FindUdiFile = temp_udi_client_file_name
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Throws Exception_UdiConnectionFailed if any of the three device reads comes back empty.
    ''' Returns the trimmed version text taken from the file header, not the version read from the
    ''' device.
    ''' </summary>
    Public Function StartProgram(ByVal udiFileName As String, ByRef programmerForm As ProgrammerForm) As String
        'keep the file name in a global variable
        program_file = udiFileName
        'Get UDI Serial number and check if correct
        UDI_Vars.SerialNumber = Read_SN_Programmer()
        wait(200)
        'get software version loaded in UDI
        UDI_Vars.Software_Version_Name = Read_Software_Ver()
        wait(200)
        'Get UDI boot loader version
        UDI_Vars.Boot_Version_Name = Read_Boot_Ver()
        wait(300)

        If UDI_Vars.SerialNumber = String.Empty Or UDI_Vars.Software_Version_Name = String.Empty Or UDI_Vars.Boot_Version_Name = String.Empty Then
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.FTDI_READ_ERROR)
        Else ' All values are successfully read from the UDI

            ' The boot version field is compared exactly, trailing spaces included, so a
            ' differently padded value skips the jump.
            If UDI_Vars.Boot_Version_Name = "Main_Program          " Then 'If boot loader not already active, jump to it!
                'Jump to Boot loader
                If UDI_Vars.Software_Version_Name = "PRIDEVIO-A002-17         " Then
                    ' Devices reporting this exact version cannot be sent to the boot loader by
                    ' command. The user is told to restart the device in update mode, and End
                    ' terminates the whole application.
                    MessageBox.Show("Please turn off your UDI and turn it on again in update mode:" + vbCrLf + "Hold the H button pressed and push and release immediately the Enter button")
                    End
                Else
                    Jump_To_Bootloader()
                    ' Gives the device 5 s to restart into its boot loader before programming
                    ' begins.
                    wait(5000)
                End If
            End If
        End If ' End confirmation read data ok

        'Start programming UDI (micro + DSP code)
        ProgramUDI(programmerForm)

        'activate the UDI
        ActivateUDI()
        Return UDI_Vars.Software_Version_Name_fromTheFile.Trim

    End Function 'end start program 



    ''' <summary>
    ''' Opens the port for just this one command and closes it again. The 50 ms pauses separate the
    ''' header, the command byte and the close.
    ''' </summary>
    Private Sub Jump_To_Bootloader()
        OpenPort()
        SendChar_FT(HeaderCmd)
        wait(50)
        myFT_Write_Byte(Jump_To_Bootloader_cmd)
        wait(50)
        ClosePort()
    End Sub

    ''' <summary>
    ''' File layout: bytes 0–19 hold the version text, 20–21 the micro page count (big-endian),
    ''' 22–41 the DSP name, 42–43 the DSP page count, and from offset 44 the micro pages followed by
    ''' the DSP pages, 256 bytes each.
    ''' </summary>
    Public Sub ProgramUDI(ByRef programmerForm As ProgrammerForm)

        'Read File with code
        Dim Data_array() As Byte = my_fRead(program_file)

        'split the file in Micro and DSP code and read some major vars
        UDI_Vars.Software_Version_Name_fromTheFile = Text.Encoding.UTF8.GetString(Data_array, 0, 20) 'software version 
        UDI_Vars.DSP_File_Name = Text.Encoding.UTF8.GetString(Data_array, 22, 20)
        ' For example, bytes 20 and 21 = 1 and 2 give 1*256+2 = 258 pages, which occupy offsets 44
        ' through 44+258*256-1.
        UDI_Vars.Micro_pages = Data_array(20) * 256 + Data_array(21)
        UDI_Vars.DSP_pages = Data_array(42) * 256 + Data_array(43)

        UDI_Vars.Max_Progress_counter = UDI_Vars.Micro_pages + UDI_Vars.DSP_pages
        UDI_Vars.Progress_counter = 0
        'Update UI 
        If Not IsNothing(programmerForm) Then
            programmerForm.ProgressBar_Maximum(UDI_Vars.Max_Progress_counter) ' progress bar max lenght =  micro+DSP pages
        End If
        'compute CheckSum and store it in common vars
        Dim i As Integer

        UDI_Vars.Micro_CheckSum_reff = 0
        ' Reference checksums are plain byte sums over each code region. The device's reply is
        ' compared against them after upload.
        For i = 0 To UDI_Vars.Micro_pages * 256 - 1
            UDI_Vars.Micro_CheckSum_reff += Data_array(44 + i)
        Next
        UDI_Vars.DSP_CheckSum_reff = 0
        For i = 0 To UDI_Vars.DSP_pages * 256 - 1
            ' DSP code starts right after the micro region, so its offset depends on Micro_pages.
            UDI_Vars.DSP_CheckSum_reff += Data_array(44 + (256 * UDI_Vars.Micro_pages + i))
        Next

        'Configure timeOut to 2 s
        TimeOut2s()

        'DSP code
        doDSP(programmerForm, Data_array)

        'LM74xABC program and read UIMEM
        doMicro(programmerForm, Data_array)

        'verify UDI response
        wait(1000)
        ' Sent after both stages have passed their checksum checks, since either failed check
        ' throws before reaching this point.
        Send_Micro_SW_Ver()

        'configure timeOut to 1 s
        wait(1000)
        TimeOut1s()

        'END OK programing mode 
    End Sub

    Public Sub ActivateUDI()
        OpenPort()
        Activate_Software()
        ClosePort()
    End Sub

    ''' <summary>
    ''' Walks the micro region from offset 44 in 256-byte pages. For each page it sends a fill
    ''' command and the data block, then a program command, and advances the progress bar once per
    ''' page.
    ''' </summary>
    Private Sub doMicro(ByRef programmerForm As ProgrammerForm, ByVal Data_array() As Byte)
        Dim i, j, k, k1 As Integer
        Dim block(256) As Byte

        OpenPort() 'Start programming UDI (micro + DSP code)

        SendChar_FT(HeaderCmd) 'Send Reset Command
        SendChar_FT(StartOfSessionCmd)
        j = 44

        For i = 1 To UDI_Vars.Micro_pages 'Set Address, Send_Block and Send_Program for each page
            ProcessEvents()

            SendChar_FT(HeaderCmd)
            SendChar_FT(FillPageCmd) 'Send Set Address
            For k = 1 To 256
                block(k - 1) = Data_array(j)
                j = j + 1
            Next
            SendBlock(block)

            SendChar_FT(HeaderCmd)
            SendChar_FT(WriteEnableCmd) 'Send_Program
            UDI_Vars.Progress_counter = UDI_Vars.Progress_counter + 1
            If Not IsNothing(programmerForm) Then
                programmerForm.ProgressBar_PerformStep()
            End If
        Next

        SendChar_FT(HeaderCmd) 'Send Read UI-Mem Command
        SendChar_FT(Micro_end_update_cmd)

        wait(1000)

        'Read UIMEM
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(CheckSumCmd)
        ' Only the first four of the five reply bytes are used for the checksum.
        Dim myANSW() As Byte = myFT_Read_Bytes(5)
        ClosePort()

        ' Rebuilds the 32-bit checksum big-endian from bytes 0–3. For example, a reply of 00 01 02
        ' 03 gives 1*65536 + 2*256 + 3 = 66051.
        k = myANSW(3)
        k1 = myANSW(2)
        k = k + k1 * 256
        k1 = myANSW(1)
        k = k + k1 * 65536
        k1 = myANSW(0)
        k = k + k1 * 16777216
        If UDI_Vars.Micro_CheckSum_reff <> k Then
            Throw New Exception("CheckSum ERROR!!")
        End If

    End Sub


    ''' <summary>
    ''' Sends the erase command and waits for the boot loader to answer before uploading DSP pages.
    ''' The DSP stage mirrors doMicro but adds short delays around each page.
    ''' </summary>
    Private Sub doDSP(ByRef programmerForm As ProgrammerForm, ByVal Data_array() As Byte)
        'Programming DSP
        Dim i, j, k, k1 As Integer
        Dim block(256) As Byte

        'BSL
        OpenPort()
        SendChar_FT(HeaderCmd) 'Send Reset Command
        myFT_Write_Byte(DSP_Erase_cmd)
        Dim bootAnswer As String = ""

        'repeat reading until you receive something, 10 times at most
        Dim tries As Integer = 0
        ' Polls for one character every 500 ms, so the device gets about 5 s to finish erasing.
        ' The port is closed before the timeout exception is thrown.
        While bootAnswer = "" And tries < 10
            wait(500)
            bootAnswer = Receive_String(1)
            tries = tries + 1
        End While
        If bootAnswer = "" Then
            ClosePort()
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.READ_TIMEOUT)
        End If

        SendChar_FT(HeaderCmd)
        SendChar_FT(StartOfSessionCmd)

        wait(1000)

        ' Continues from the end of the micro region, matching the offset used for
        ' DSP_CheckSum_reff.
        j = 44 + (256 * UDI_Vars.Micro_pages)
        For i = 1 To UDI_Vars.DSP_pages
            ProcessEvents()
            SendChar_FT(HeaderCmd)
            SendChar_FT(FillPageCmd) 'Send Set Address

            wait(10)

            For k = 1 To 256
                block(k - 1) = Data_array(j)
                j = j + 1
            Next
            SendBlock(block)

            ' The pauses around SendBlock give the DSP time to take in the page before the program
            ' command follows.
            wait(20)
            SendChar_FT(HeaderCmd)
            SendChar_FT(DSP_Write_page_cmd) 'Send_Program
            wait(10)
            UDI_Vars.Progress_counter = UDI_Vars.Progress_counter + 1
            'Update UI
            If Not IsNothing(programmerForm) Then
                programmerForm.ProgressBar_PerformStep()
            End If
        Next

        SendChar_FT(HeaderCmd) 'Send Read UI-Mem Command
        SendChar_FT(DSP_end_update_cmd)
        wait(1000)

        'Read UIMEM
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(DSP_CheckSum_cmd)
        ' Same five-byte reply and big-endian rebuild as in doMicro, checked against the DSP
        ' reference sum.
        Dim myANSW() As Byte = myFT_Read_Bytes(5)
        ClosePort()
        k = myANSW(3)
        k1 = myANSW(2)
        k = k + k1 * 256
        k1 = myANSW(1)
        k = k + k1 * 65536
        k1 = myANSW(0)
        k = k + k1 * 16777216
        If UDI_Vars.DSP_CheckSum_reff <> k Then
            Throw New Exception("CheckSum ERROR!!")
        End If
        wait(1000)

    End Sub

End Module
