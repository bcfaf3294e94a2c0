' Drives a firmware update of the connected unit over the serial link. It picks the newest
' matching .udi image from the install folder, reads the unit's identity, then sends the image's
' DSP section and its micro section page by page, checking each against a checksum the unit
' reports. StartProgram is the entry point: it reads the serial and version strings, may jump the
' unit into its bootloader, then calls ProgramUDI and ActivateUDI in that order. ProgramUDI parses
' the file header into UDI_Vars, which doDSP and doMicro read for page counts, progress and
' reference checksums, so it must run before them.
Imports System.Threading
Imports System.IO
Imports System.IO.Ports

Module Program2
    ''' <summary>
    ''' Path of the image being programmed; set by StartProgram and read by ProgramUDI, so a direct
    ''' call to ProgramUDI uses whatever path was last set.
    ''' </summary>
    Private program_file As String
    ''' <summary>
    ''' Blocks the calling thread; on the UI thread the window does not repaint during the wait.
    ''' </summary>
    Public Sub Pause(ByRef t As Int32)
        Thread.Sleep(t)
    End Sub

    ''' <summary>
    ''' Called once per page so the window repaints and the progress bar updates during long
    ''' transfers.
    ''' </summary>
    Public Sub ProcessEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the install folder from the Path value under HKLM and appends UDI. A missing key or
    ''' value leaves divesimFolder as Nothing, which VB compares equal to String.Empty, so Nothing
    ''' is returned and Directory.Exists later rejects it.
    ''' </summary>
    Private Function UdiFolderName() As String
        Dim path As String = Nothing

        Dim subKey As Microsoft.Win32.RegistryKey
        subKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\PRIDEVIO\DiveSim", False)

        Dim divesimFolder As String
        If Not IsNothing(subKey) Then
            divesimFolder = subKey.GetValue("Path")
            subKey.Close()
        End If

        If divesimFolder <> String.Empty Then
            path = IO.Path.Combine(divesimFolder, "UDI")
        End If

        Trace.WriteLine(String.Format("UdiFolderName: {0}", path))
        Return path
    End Function

    ''' <summary>
    ''' The version name is the first 20 characters of the file. A header not starting with "PRIDEVIO-"
    ''' gives an empty name, which matches no family.
    ''' </summary>
    Public Function UdiFile_SoftwareVersion(ByVal udiFileName As String) As String
        Dim Software_Version_Name As String
        ' fRead returns an empty string on any read error, which then fails the prefix test below.
        Dim txt1 As String = fRead(udiFileName)
        Software_Version_Name = Mid$(txt1, 1, 20)

        If Mid$(Software_Version_Name, 1, Len("PRIDEVIO-")) <> "PRIDEVIO-" Then
            Software_Version_Name = String.Empty
        End If

        Return Software_Version_Name
    End Function

    ''' <summary>
    ''' Returns the highest-numbered .udi file of the connected unit's family ("PRIDEVIO-A002" or
    ''' "PRIDEVIO-B002") when its number is above the unit's, or equal to it when greaterOrEqual is set.
    ''' Returns empty if the unit does not answer, reports no version, the folder is missing or no
    ''' file qualifies.
    ''' </summary>
    Public Function FindUdiFile(ByVal greaterOrEqual As Boolean) As String
        Dim programFile As String = String.Empty
        Dim ser As String
        'read and find software
        ser = Read_SN_Programmer()
        ' Gives the unit time between queries; the same 200 ms gap follows the version read.
        Pause(200)

        If ser = String.Empty Then
            'exit if UDI is not connected
            Return programFile
        End If

        Dim SWVer As String
        SWVer = Read_Software_Ver()
        Pause(200)

        If SWVer <> String.Empty Then
            Dim curFiveVersion As String = String.Empty
            Dim currentSixVersion As String = String.Empty
            ' Highest version number seen per family; starting at 0 means a file numbered 00 never
            ' becomes the candidate.
            Dim fiveV As Short = 0
            Dim sixV As Short = 0

            Dim udiFolder As String = UdiFolderName()
            If Directory.Exists(udiFolder) Then
                Dim d As DirectoryInfo = New DirectoryInfo(udiFolder)
                Dim files() As FileInfo = d.GetFiles("*.udi")

                Dim Software_Version_Name As String
                ' The first pass finds the highest-numbered name in each family. For example,
                ' A002-03 and A002-07 leave curFiveVersion as PRIDEVIO-A002-07 and fiveV as 7, and
                ' a tie keeps the first file seen.
                For Each file In files
                    Dim udiFileName As String = file.FullName
                    Software_Version_Name = UdiFile_SoftwareVersion(udiFileName)

                    If Mid$(Software_Version_Name, 1, Len("PRIDEVIO-A002")) = "PRIDEVIO-A002" Then
                        Dim count As Int16
                        ' The two characters after the prefix and one separator are the version
                        ' number, e.g. "PRIDEVIO-A002-07" gives 7. Non-numeric text throws on the
                        ' conversion.
                        count = Mid$(Software_Version_Name, Len("PRIDEVIO-A002") + 1 + 1, 2)
                        If count > fiveV Then
                            curFiveVersion = Software_Version_Name
                            fiveV = count
                        End If
                    End If
                    ' Same scan for the B002 family, tracked in sixV and currentSixVersion.
                    If Mid$(Software_Version_Name, 1, Len("PRIDEVIO-B002")) = "PRIDEVIO-B002" Then
                        Dim count As Int16
                        count = Mid$(Software_Version_Name, Len("PRIDEVIO-B002") + 1 + 1, 2)
                        If count > sixV Then
                            currentSixVersion = Software_Version_Name
                            sixV = count
                        End If
                    End If
                Next

                'go throuh each file
                For Each file In files
                    Dim udiFileName As String = file.FullName
                    Trace.WriteLine(String.Format("FindUdiFile: check {0}. ver: {1}", udiFileName, Software_Version_Name))

                    ' The second pass looks for the file whose name equals its family's highest
                    ' name and compares that number with the unit's own.
                    Software_Version_Name = UdiFile_SoftwareVersion(udiFileName)
                    '-find file of the current version
                    If "PRIDEVIO-A002" = Mid$(SWVer, 1, Len("PRIDEVIO-A002")) Then
                        If Software_Version_Name = curFiveVersion Then
                            ' SWVer is cut down to its two digits here, so after the first
                            ' matching file neither family test passes again and later files with
                            ' the same name are not considered.
                            SWVer = Mid$(SWVer, Len("PRIDEVIO-A002") + 1 + 1, 2)
                            ' CType throws if those two characters are not numeric.
                            Dim cur_ver As Short = CType(SWVer, Short)
                            If fiveV > cur_ver Then
                                programFile = udiFileName
                            ElseIf (greaterOrEqual And fiveV = cur_ver) Then
                                programFile = udiFileName
                            End If
                        End If
                    End If

                    ' B002 counterpart of the block above, using sixV.
                    If "PRIDEVIO-B002" = Mid$(SWVer, 1, Len("PRIDEVIO-B002")) Then
                        If Software_Version_Name = currentSixVersion Then
                            SWVer = Mid$(SWVer, Len("PRIDEVIO-B002") + 1 + 1, 2)
                            Dim cur_ver As Short = CType(SWVer, Short)
                            If sixV > cur_ver Then
                                programFile = udiFileName
                            ElseIf (greaterOrEqual And sixV = cur_ver) Then
                                programFile = udiFileName
                            End If
                        End If
                    End If
                Next
            End If
        End If

        Return programFile
    End Function

    'throw an exception upon error
    Public Function StartProgram(firmwareFileInfo As FileInfo, ByRef progressBar As ProgressBar) As String
        ' Stored for ProgramUDI, which reads the image from this path.
        program_file = firmwareFileInfo.FullName

        'read udi params
        UDI_Vars.SerialNumber = Read_SN_Programmer()
        Pause(200)
        UDI_Vars.Software_Version_Name = Read_Software_Ver()
        Pause(200)
        UDI_Vars.Boot_Version_Name = Read_Boot_Ver()
        Pause(300)

        ' Or evaluates all three tests; any empty reply is treated as a lost connection before
        ' anything is written to the unit.
        If UDI_Vars.SerialNumber = String.Empty Or UDI_Vars.Software_Version_Name = String.Empty Or UDI_Vars.Boot_Version_Name = String.Empty Then
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.FTDI_READ_ERROR)
        End If

        ' Indexing character 0 relies on the check above having already thrown for an empty boot
        ' version.
        If UDI_Vars.Boot_Version_Name(0) = "M" Then
            Jump_To_Bootloader()
            Pause(5000)
        End If

        ProgramUDI(progressBar)
        ActivateUDI()

        ' This name comes from the first 20 bytes of the image, set in ProgramUDI, so the caller
        ' gets the version just written rather than the one read from the unit beforehand.
        Return UDI_Vars.Software_Version_Name_fromTheFile.Trim()
    End Function

    ''' <summary>
    ''' Sends the header and then the bootloader command as a raw byte, with 50 ms gaps, on a port
    ''' it opens and closes itself.
    ''' </summary>
    Private Sub Jump_To_Bootloader()
        OpenPort()
        SendChar_FT(HeaderCmd)                                                              ' print an indication
        Pause(50)
        myFT_Write_Byte(Jump_To_Bootloader_cmd)
        Pause(50)
        ClosePort()
    End Sub
#Region "ProgramUDI / Programming function"
    Public Sub ProgramUDI(ByRef progressBar As ProgressBar)
        Dim i As Integer ' index

        ' progress check only check ... we cannot stop the progrming from milddle
        Dim data_array As Byte()
        ' Image layout: bytes 0-19 hold the version name and 20-21 the micro page count,
        ' big-endian. Bytes 22-41 hold the DSP file name and 42-43 the DSP page count, big-endian.
        ' Micro pages of 256 bytes start at offset 44, followed by the DSP pages.
        data_array = my_fRead(program_file)

        UDI_Vars.Software_Version_Name_fromTheFile = System.Text.Encoding.UTF8.GetString(data_array, 0, 20)
        UDI_Vars.DSP_File_Name = System.Text.Encoding.UTF8.GetString(data_array, 22, 20)

        ' Example: bytes 0x01 and 0x2C at offsets 20 and 21 give 256 + 44 = 300 micro pages, that
        ' is 76,800 bytes.
        Dim hi = data_array(20) * CInt(2 ^ 8)
        Dim lo = data_array(20 + 1) * CInt(2 ^ 0)

        UDI_Vars.Micro_pages = hi + lo

        hi = data_array(42 + 0) * CInt(2 ^ 8)
        lo = data_array(42 + 1) * CInt(2 ^ 0)

        UDI_Vars.DSP_pages = hi + lo

        ' The bar counts one step per page of both sections, since doDSP and doMicro each step
        ' once per page.
        UDI_Vars.Max_Progress_counter = UDI_Vars.Micro_pages + UDI_Vars.DSP_pages
        UDI_Vars.Progress_counter = 0

        If Not IsNothing(progressBar) Then
            progressBar.Maximum = UDI_Vars.Max_Progress_counter
            progressBar.Value = 1
            progressBar.Step = 1
        End If

        UDI_Vars.Micro_CheckSum_reff = 0
        ' The reference checksums are plain Int32 sums of every payload byte, compared later with
        ' the 32-bit value the unit returns. A file shorter than its header claims makes these
        ' loops throw before anything is sent.
        For i = 0 To (UDI_Vars.Micro_pages * 256 - 1)
            UDI_Vars.Micro_CheckSum_reff = UDI_Vars.Micro_CheckSum_reff + CInt(data_array(44 + i))
        Next

        UDI_Vars.DSP_CheckSum_reff = 0
        For i = 0 To (UDI_Vars.DSP_pages * 256 - 1)
            ' DSP data starts right after the micro pages, at 44 + 256 * Micro_pages.
            UDI_Vars.DSP_CheckSum_reff = UDI_Vars.DSP_CheckSum_reff + CInt(data_array(44 + (256 * UDI_Vars.Micro_pages + i)))
        Next

        TimeOut2s()

        ' The DSP section is written first, then the micro section. Each opens and closes the
        ' port, and a checksum mismatch in either throws and stops the rest.
        doDSP(progressBar, data_array)

        '-------------------------------------------------------------------------------------
        doMicro(progressBar, data_array)
        '-------------------------------------------------------------------------------------

        Pause(1000)
        TimeOut1s()

    End Sub
#End Region

    ''' <summary>
    ''' Runs after programming: updates the clock, sends the software version, then activates the
    ''' software, with 1 s pauses between the steps.
    ''' </summary>
    Public Sub ActivateUDI()
        UpdateRTC()
        '----------------------------------------------------------------------------
        Pause(1000)
        'send the software version
        Send_Micro_SW_Ver()
        '----------------------------------------------------------------------------
        Pause(1000)
        OpenPort()
        Activate_Software()
        ClosePort()
    End Sub

#Region "private sub Program UDI"
    ''' <summary>
    ''' Sends each micro page as a fill-page command, a 256-byte block and a write-enable command.
    ''' It then ends the update, waits 1 s and reads a 5-byte checksum reply.
    ''' </summary>
    Private Sub doMicro(ByRef progressBar As ProgressBar, ByVal Data_array() As Byte)
        'existing code 
        Dim PageCounter, k, i As Int32
        ' to create a single block of programming ..page by page
        Dim Send_buffer(256) As Byte
        Dim output_byte_str As Byte()
        Dim data_index_counter As Int32
        Dim Micro_CheckSum_read As Int32


        OpenPort()
        'form is QUIET!
        SendChar_FT(HeaderCmd)
        'begin send specific micro programming pages
        SendChar_FT(StartOfSessionCmd)
        ' Micro data begins right after the 44-byte header.
        data_index_counter = 44
        For PageCounter = 1 To UDI_Vars.Micro_pages
            ProcessEvents()
            SendChar_FT(HeaderCmd)                  ' print an indication
            SendChar_FT(FillPageCmd)

            ' send page
            For i = 1 To 256
                Send_buffer(i - 1) = Data_array(data_index_counter)
                data_index_counter = data_index_counter + 1
            Next
            SendBlock(Send_buffer)
            SendChar_FT(HeaderCmd)                  ' print an indication
            SendChar_FT(WriteEnableCmd)                 'finish sending the current page

            UDI_Vars.Progress_counter = UDI_Vars.Progress_counter + 1
            If Not IsNothing(progressBar) Then
                Try
                    progressBar.PerformStep()
                Catch ex As Exception
                    Trace.WriteLine(String.Format("ProgrammerForm.ProgressBar_PerformStep: {0}", ex.ToString()))
                End Try
            End If
        Next PageCounter

        SendChar_FT(HeaderCmd)                 ' print an indication
        ' The 1 s pause that follows gives the unit time to finish writing before the checksum
        ' request.
        SendChar_FT(Micro_end_update_cmd)                 'let Pic Program ...and go program

        ' wait for some time //
        Pause(1000)
        ' end of specific -------------

        ' read check from screen --------------
        SendChar_FT(HeaderCmd)                 ' print an indication
        myFT_Write_Byte(CheckSumCmd)               ' print Char   ....... for micro checksum
        output_byte_str = myFT_Read_Bytes(5)
        ClosePort()

        ' Bytes 0-3 form a big-endian 32-bit sum, and byte 4 is read but not used. Example: 00 01
        ' 02 03 gives 66,051.
        Micro_CheckSum_read = CInt(output_byte_str(3))
        k = CInt(output_byte_str(2))
        Micro_CheckSum_read = Micro_CheckSum_read + k * CInt(2 ^ 8)
        k = CInt(output_byte_str(1))
        Micro_CheckSum_read = Micro_CheckSum_read + k * CInt(2 ^ 16)
        k = CInt(output_byte_str(0))
        Micro_CheckSum_read = Micro_CheckSum_read + k * CInt(2 ^ 24)

        ' A mismatch throws a plain Exception, not the connection exception used for read
        ' failures.
        If (UDI_Vars.Micro_CheckSum_reff <> Micro_CheckSum_read) Then
            Throw New Exception("CheckSum ERROR!!")
        End If
    End Sub

    ''' <summary>
    ''' Erases the DSP area and waits for any one-character reply as acknowledgement. It then sends
    ''' the pages like doMicro, but with short pauses around each block and a different write
    ''' command.
    ''' </summary>
    Private Sub doDSP(ByRef progressBar As ProgressBar, ByVal Data_array() As Byte)
        ' existing code for DSP
        Dim PageCounter, k, i As Int32
        Dim Send_buffer(256) As Byte
        Dim output_byte_str As Byte()
        Dim data_index_counter As Int32
        Dim DSP_CheckSum_read As Int32
        Dim input_string As String

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' New DSP program
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        '////////////////////////////////////////////////////////////////
        'open port
        '////////////////////////////////////////////////////////////////
        OpenPort()

        SendChar_FT(HeaderCmd)         ' print an indication
        myFT_Write_Byte(DSP_Erase_cmd)
        '////////////////////////////////////////////////////////////////
        input_string = ""
        ' Loops until a character arrives, 10 times at most.
        Dim tries As Integer = 0
        ' At 500 ms per try the wait lasts about 5 s at most; the port is closed before throwing
        ' so it is not left open.
        While input_string = "" And tries < 10
            Pause(500)
            input_string = Receive_String(1)
            tries = tries + 1
        End While
        If input_string = "" Then
            ClosePort()
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.READ_TIMEOUT)
        End If

        SendChar_FT(HeaderCmd)                                                              ' print an indication
        SendChar_FT(StartOfSessionCmd)                                                              ' and send the begin DSP program char
        ' Gives the unit 1 s to enter the DSP session before the first page.
        Pause(1000)

        ' begin send specific DSP programming pages
        data_index_counter = 44 + 256 * UDI_Vars.Micro_pages
        For PageCounter = 1 To UDI_Vars.DSP_pages
            ProcessEvents()
            SendChar_FT(HeaderCmd)                                                ' print an indication
            SendChar_FT(FillPageCmd)

            Pause(10)

            ' send Dsp Page
            For i = 1 To 256
                Send_buffer(i - 1) = Data_array(data_index_counter)
                data_index_counter = data_index_counter + 1
            Next

            SendBlock(Send_buffer)

            ' The 10 and 20 ms gaps pace the DSP pages; the micro loop sends without them.
            Pause(20)

            'finish sending the current page
            SendChar_FT(HeaderCmd)
            SendChar_FT(DSP_Write_page_cmd)

            Pause(10)

            UDI_Vars.Progress_counter = UDI_Vars.Progress_counter + 1

            If Not IsNothing(progressBar) Then
                Try
                    progressBar.PerformStep()
                Catch ex As Exception
                    Trace.WriteLine(String.Format("ProgrammerForm.ProgressBar_PerformStep: {0}", ex.ToString()))
                End Try
            End If

        Next PageCounter

        SendChar_FT(HeaderCmd)                 '' print an indication
        SendChar_FT(DSP_end_update_cmd)                 ''let Pic Program ...and go program

        Pause(1000)
        ' end of specific -------------

        ' read check from screen --------------
        SendChar_FT(HeaderCmd)                 ' print an indication 
        myFT_Write_Byte(DSP_CheckSum_cmd)               ' print Char   ....... for DSP checksum          
        output_byte_str = myFT_Read_Bytes(5)


        ClosePort()

        ' Same big-endian decode as in doMicro.
        DSP_CheckSum_read = CInt(output_byte_str(3))
        k = CInt(output_byte_str(2))
        DSP_CheckSum_read = DSP_CheckSum_read + k * CInt(2 ^ 8)

        k = CInt(output_byte_str(1))
        DSP_CheckSum_read = DSP_CheckSum_read + k * CInt(2 ^ 16)

        k = CInt(output_byte_str(0))
        DSP_CheckSum_read = DSP_CheckSum_read + k * CInt(2 ^ 24)

        If (UDI_Vars.DSP_CheckSum_reff <> DSP_CheckSum_read) Then
            Throw New Exception("CheckSum ERROR!!")
        End If

        ' An extra 1 s wait before ProgramUDI moves on to doMicro, which reopens the port.
        Pause(1000)
    End Sub
#End Region
End Module
