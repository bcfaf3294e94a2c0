' Manages a serial link to a UDI device, opening the port before each exchange and closing it
' after. Most exchanges send HeaderCmd and a command byte, then read or write the payload.
' TestConnection either re-checks a device that is already known with IsTheDevice, or runs a full
' connect that stores the serial number and the software and boot versions in shared fields. Text
' groups are written one fixed-width item at a time, each character checked against its echo, and
' are then read back with the matching read command.
Imports System.Windows.Forms
Imports System.Threading

Public Class UdiComm
    Public CurrentNet As Integer
    Public Const cmdMessageRead As Integer = &HBD
    Public Const cmdUserRead As Integer = &HED
    Public Const cmdMessageWrite As Integer = &HEE
    Public Const cmdUserWrite As Integer = &HEC

    Public Shared CurrentUDISerialNumber As String
    Public Shared CurrentUDISoftwareVersion As String
    Public Shared Boot_Version_Name As String
    Private program_file As String


    ''' <summary>
    ''' The port is checked for initialization before probing. The identity fields are read only
    ''' when IsTheDevice reports a device, so otherwise they keep their earlier values.
    ''' </summary>
    Private Function TryToConnectToUDI() As Boolean

        SeeIfUsbComInitialized()
        Dim isConnected As Boolean = IsTheDevice()
        If (isConnected) Then
            CurrentUDISerialNumber = Read_SN()
            CurrentUDISoftwareVersion = Me.Read_Software_Ver()
            Dim bootVersion As String = Read_Boot_Ver()
            Boot_Version_Name = bootVersion

        End If
        Return isConnected

    End Function
    Function TestConnection() As Boolean
        ' While a port is open, this returns the default False without probing the device.
        If isPortOpened Then
            Exit Function

        End If
        ' A device already marked connected gets only the lighter IsTheDevice check, so its cached
        ' serial and version strings are not refreshed.
        If UDI_Vars.isUDIConnected Then
            UDI_Vars.isUDIConnected = IsTheDevice()
        Else
            UDI_Vars.isUDIConnected = TryToConnectToUDI()
        End If

        If UDI_Vars.isUDIConnected Then
            TestConnection = True
        Else
            TestConnection = False
        End If
    End Function

    Function LoadGroupFromUDI(ByVal cmd As Byte, ByVal length As Byte) As String
        Dim itemCount As Integer
        Dim Data_Buff(650) As Byte
        OpenPort()
        Dim GroupText As String
        Dim Data As Byte()
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(cmd)
        ' The second byte of the three-byte reply is the item count. For example, 5 items of
        ' length 10 lead to reading 5*10+4 = 54 more bytes.
        Data = myFT_Read_Bytes(&H3)
        itemCount = Data(1)
        Data = myFT_Read_Bytes((itemCount * length) + 4)
        ClosePort()


        Dim w As Double
        Dim j As Integer
        Dim dl As Double

        Dim numChars As Integer = Data.Length
        ' Combines four bytes near the end of the reply, most significant byte first.
        Dim wCheckLow As Double = Data(numChars - 5)
        wCheckLow = (wCheckLow * 256) + Data(numChars - 4)
        wCheckLow = (wCheckLow * 256) + Data(numChars - 3)
        wCheckLow = (wCheckLow * 256) + Data(numChars - 2)

        Try

            Dim WSum As Double = 0
            Dim itemIndex As Integer = 0

            For i As Integer = 0 To itemCount - 1
                dl = 0
                For j = 0 To length - 1
                    w = Data(itemIndex)
                    w = w - 32

                    dl += (w * (j + 1))
                    itemIndex += 1
                Next

                WSum += (dl * (i + 1))

            Next
            ' Only the first itemCount*length bytes are decoded as text, so the trailing four
            ' bytes are left out.
            GroupText = System.Text.Encoding.UTF8.GetString(Data, 0, itemCount * length)
            Return GroupText
        Catch ex As Exception
        End Try


    End Function
    Function SetTableIndex(ByVal Net As Byte) As Boolean

        OpenPort()
        SendChar_FT(HeaderCmd)
        SendChar_FT(&HEF)
        ' Net 1 selects table value 0, and every other value selects 2. No reply is read, so True
        ' only means the bytes were sent.
        If Net = 1 Then
            SendChar_FT(0)
        Else
            SendChar_FT(2)
        End If
        ClosePort()
        Return True
    End Function
    Function SendGroupToUDI(ByVal cmd As Byte, ByVal length As Byte, ByVal numberOfItems As Byte, ByVal allStrings As String) As String

        OpenPort()
        SendChar_FT(HeaderCmd) 'Begin packet character
        SendChar_FT(cmd)
        SendChar_FT(numberOfItems) 'This is the first data bit; number to write
        Dim i As Integer
        Dim item As String
        Dim readCmd As Byte
        Try

            For i = 0 To numberOfItems - 1
                ' allStrings must hold at least numberOfItems*length characters. If it is shorter,
                ' Substring throws, and the catch below returns False, which converts to the
                ' string "False".
                item = allStrings.Substring(i * length, length)
                SendTextToUDI(i + 1, item, length)
            Next
            ClosePort()

        Catch ex As Exception

            ClosePort()
            SendGroupToUDI = False
            Exit Function
        End Try

        Thread.Sleep(500)

        ' Reads back with the command that matches the write, so the caller gets what the device
        ' stored. Any command other than cmdUserWrite is read with cmdMessageRead.
        If cmd = Me.cmdUserWrite Then
            readCmd = Me.cmdUserRead
        Else
            readCmd = Me.cmdMessageRead
        End If
        SendGroupToUDI = LoadGroupFromUDI(readCmd, length)

    End Function
    Private Sub SendTextToUDI(ByVal idx As Integer, ByVal txt As String, ByVal fixed_len As Integer)
        Dim i As Integer
        Dim echo As String
        Dim WriteLen As Integer
        Dim s As String
        ' Empty text becomes a default name and is then cut or padded to fixed_len. For example,
        ' idx 3 and fixed_len 8 send "User 3" followed by two spaces.
        txt = If(txt = "", "User " & idx.ToString, txt)
        WriteLen = Math.Min(txt.Length, fixed_len)

        For i = 1 To WriteLen
            s = txt.Substring(i - 1, 1)

            Send_String(s, 1)
            echo = Receive_String(2)
            echo = Mid$(echo, 1, 1)

            ' Only the first character of the two-character reply is compared. A mismatch throws,
            ' which stops the whole group write.
            If (echo <> s) Then
                Throw New Exception
            End If

            Thread.Sleep(5)

        Next
        For i = WriteLen + 1 To fixed_len
            s = " "
            WB(Asc(" "))
            echo = Receive_String(2)
            echo = Mid$(echo, 1, 1)

            If (echo <> s) Then
                Throw New Exception
            End If


            Thread.Sleep(5)

        Next


    End Sub
    Function Read_Software_Ver() As String

        OpenPort()
        SendChar_FT(HeaderCmd) 'Begin packet character
        myFT_Write_Byte(Asc("R"))
        ' Reads 21 bytes and keeps the first 20 as the version text.
        Read_Software_Ver = Receive_String(&H1 + 20)
        ClosePort()

        Return Mid$(Read_Software_Ver, 1, 20)

    End Function
    Public Function FirmwareUpdate(firmwareFileInfo As System.IO.FileInfo, ByRef progressBar As ProgressBar) As String

        Try
            FirmwareUpdate = Program2.StartProgram(firmwareFileInfo, progressBar)
        Catch ex As Exception
            UDI_Vars.isUDIConnected = False
            ClosePort()
            isPortInitialized = False
            FirmwareUpdate = "Error while trying update firmware"
        Finally
            UDI_Vars.isUDIConnected = False
            ClosePort()
            isPortInitialized = False
        End Try

    End Function
    Private Sub wait(ByRef t As Integer)

        Thread.Sleep(t)


    End Sub

End Class
