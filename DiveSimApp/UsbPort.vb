Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' All routines share one driver handle (lngHandle) and the module-level buffers and status fields,
''' so only one exchange with the device can run at a time.
''' </summary>
Module UsbPort


#Region "FUNCTION RETURN VALUES:"
    Public Const FT_OK As Short = 0
    Public Const FT_INVALID_HANDLE As Short = 1
    Public Const FT_DEVICE_NOT_FOUND As Short = 2
    Public Const FT_DEVICE_NOT_OPENED As Short = 3
    ''' <summary>
    ''' Receive_String and Receive_StringEx accept this status as a non-fatal read result.
    ''' </summary>
    Public Const FT_IO_ERROR As Short = 4
    Public Const FT_INSUFFICIENT_RESOURCES As Short = 5
    Public Const FT_INVALID_PARAMETER As Short = 6
    Public Const FT_INVALID_BAUD_RATE As Short = 7
    Public Const FT_DEVICE_NOT_OPENED_FOR_ERASE As Short = 8
    Public Const FT_DEVICE_NOT_OPENED_FOR_WRITE As Short = 9
    Public Const FT_FAILED_TO_WRITE_DEVICE As Short = 10
    Public Const FT_EEPROM_READ_FAILED As Short = 11
    Public Const FT_EEPROM_WRITE_FAILED As Short = 12
    Public Const FT_EEPROM_ERASE_FAILED As Short = 13
    Public Const FT_EEPROM_NOT_PRESENT As Short = 14
    Public Const FT_EEPROM_NOT_PROGRAMMED As Short = 15
    Public Const FT_INVALID_ARGS As Short = 16
    Public Const FT_NOT_SUPPORTED As Short = 17
    Public Const FT_OTHER_ERROR As Short = 18
#End Region

#Region "OPEN PARAMETERS:"
    Public Const FT_BITS_8 As Short = 8
    Public Const FT_BITS_7 As Short = 7
    Public Const FT_STOP_BITS_1 As Short = 0
    Public Const FT_STOP_BITS_1_5 As Short = 1
    Public Const FT_STOP_BITS_2 As Short = 2
    Public Const FT_PARITY_NONE As Short = 0
    Public Const FT_PARITY_ODD As Short = 1
    Public Const FT_PARITY_EVEN As Short = 2
    Public Const FT_PARITY_MARK As Short = 3
    Public Const FT_PARITY_SPACE As Short = 4
    Public Const FT_FLOW_NONE As Short = 0
    Public Const FT_FLOW_RTS_CTS As Short = &H100
    Public Const FT_FLOW_DTR_DSR As Short = &H200
    Public Const FT_FLOW_XON_XOFF As Short = &H400
#End Region

#Region "PURGE PARAMETERS:"
    Public Const FT_PURGE_RX As Short = 1
    Public Const FT_PURGE_TX As Short = 2
#End Region

#Region "EVENT MODEM STATUS:"
    Public Const FT_MODEM_STATUS_CTS As Short = &H10
    Public Const FT_MODEM_STATUS_DSR As Short = &H20
    Public Const FT_MODEM_STATUS_RI As Short = &H40
    Public Const FT_MODEM_STATUS_DCD As Short = &H80
#End Region

#Region "EVENT TYPES:"
    Public Const FT_EVENT_RXCHAR As Integer = 1
    Public Const FT_EVENT_MODEM_STATUS As Short = 2
#End Region
    Private Const WAIT_ABANDONED As Integer = &H80
    Private Const WAIT_FAILED As Integer = -1
    Private Const WAIT_OBJECT_0 As Integer = &H0
    Private Const WAIT_TIMEOUT As Integer = &H102
    Public Const FT_LIST_BY_NUMBER_ONLY As Integer = &H80000000
    Public Const FT_LIST_BY_INDEX As Integer = &H40000000
    Public Const FT_LIST_ALL As Integer = &H20000000

    Public Const FT_OPEN_BY_SERIAL_NUMBER As Short = 1
    Public Const FT_OPEN_BY_DESCRIPTION As Short = 2

    ''' <summary>
    ''' Passed to FT_SetTimeouts as a read timeout in milliseconds, so reads give up after 1000 ms.
    ''' </summary>
    Private Const DEFAULT_READ_TIMEOUT As Integer = 1000

    Public isPortOpened As Boolean = False
    Public isPortInitialized As Boolean = False

#Region "PROGRAM VARIABLES:"
    Public hThread As Integer
    Public hThreadID As Integer
    Public hEvent As Integer
    Public EventMask, ftStatus, lngHandle, lngBytesWritten, lngBytesRead, lngTotalBytesRead As Integer
    ''' <summary>
    ''' Holds exactly 256 characters, so one write or read through these buffers covers at most 256
    ''' characters.
    ''' </summary>
    Public strWriteBuffer As New VB6.FixedLengthString(256)
    Public strReadBuffer As New VB6.FixedLengthString(256)
    Public strLoggerBuffer As String
    Public flFailed As Boolean
    Public flTimedout As Boolean
    Public flFatalError As Boolean
    Public lngNumDevices As Integer
    Public strSerialNumber As New VB6.FixedLengthString(256)
    Public strDescription As New VB6.FixedLengthString(256)
    Public strSerialNumber2 As New VB6.FixedLengthString(256)
    Public strDescription2 As New VB6.FixedLengthString(256)
#End Region

#Region "TYPE DEFINTIONS:"
    Public Structure LPSECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    Public Structure lpOverlapped
        Dim Internal As Integer
        Dim InternalHigh As Integer
        Dim Offset As Integer
        Dim OffsetHigh As Integer
        Dim hEvent As Integer
    End Structure

    Public Structure FTDCB
        Dim DCBlength As Integer
        Dim BaudRate As Integer
    End Structure
#End Region

#Region "DLL STANDARD FUNCTIONS:"
    ''' <summary>
    ''' Byte-array forms of FT_Read and FT_Write, used for single bytes and firmware blocks. The
    ''' String forms below pass through ANSI string marshalling.
    ''' </summary>
    Declare Function FT_Read_Bytes Lib "FTD2XX.DLL" Alias "FT_Read" (ByVal lngHandle As Integer, ByVal lpBuffer() As Byte, ByVal lngBufferSize As Integer, ByRef lngBytesReturned As Integer) As Integer
    Declare Function FT_Write_Bytes Lib "FTD2XX.DLL" Alias "FT_Write" (ByVal lngHandle As Integer, ByVal lpBuffer() As Byte, ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer


    ''' <summary>
    ''' Both declarations bind the same export. With FT_LIST_BY_NUMBER_ONLY, the first argument must
    ''' be ByRef to receive the count. With FT_LIST_BY_INDEX, it is the index passed by value.
    ''' </summary>
    Declare Function FT_ListDevices_Bytes Lib "FTD2XX.DLL" Alias "FT_ListDevices" (ByVal arg1 As Integer, ByVal arg2() As Byte, ByVal dwFlags As Integer) As Integer
    Declare Function FT_GetNumDevices_Bytes Lib "FTD2XX.DLL" Alias "FT_ListDevices" (ByRef arg1 As Integer, ByVal arg2() As Byte, ByVal dwFlags As Integer) As Integer

    ''' <summary>
    ''' Handles are stored as 32-bit Integer, which matches the native handle size only in a 32-bit
    ''' process.
    ''' </summary>
    Declare Function FT_Open Lib "FTD2XX.DLL" (ByVal intDeviceNumber As Short, ByRef lngHandle As Integer) As Integer
    Declare Function FT_OpenEx_Bytes Lib "FTD2XX.DLL" Alias "FT_OpenEx" (ByVal arg1() As Byte, ByVal arg2 As Integer, ByRef lngHandle As Integer) As Integer
    Declare Function FT_Close Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer

    ''' <summary>
    ''' Mono cannot marshal a String that a Declare hands to the driver, so these five pass the same
    ''' bytes through a Byte() buffer: the string's ANSI characters and a closing zero in, and what
    ''' the driver wrote into the buffer back in the string.
    ''' </summary>
    Function FT_ListDevices(ByVal arg1 As Integer, ByRef arg2 As String, ByVal dwFlags As Integer) As Integer
        Dim buffer() As Byte = AnsiBuffer(arg2)
        FT_ListDevices = FT_ListDevices_Bytes(arg1, buffer, dwFlags)
        arg2 = AnsiBufferText(buffer, arg2)
    End Function
    Function FT_GetNumDevices(ByRef arg1 As Integer, ByRef arg2 As String, ByVal dwFlags As Integer) As Integer
        Dim buffer() As Byte = AnsiBuffer(arg2)
        FT_GetNumDevices = FT_GetNumDevices_Bytes(arg1, buffer, dwFlags)
        arg2 = AnsiBufferText(buffer, arg2)
    End Function
    Function FT_OpenEx(ByRef arg1 As String, ByVal arg2 As Integer, ByRef lngHandle As Integer) As Integer
        Dim buffer() As Byte = AnsiBuffer(arg1)
        FT_OpenEx = FT_OpenEx_Bytes(buffer, arg2, lngHandle)
        arg1 = AnsiBufferText(buffer, arg1)
    End Function
    Function FT_Read(ByVal lngHandle As Integer, ByRef lpszBuffer As String, ByVal lngBufferSize As Integer, ByRef lngBytesReturned As Integer) As Integer
        Dim buffer() As Byte = AnsiBuffer(lpszBuffer)
        FT_Read = FT_Read_Bytes(lngHandle, buffer, lngBufferSize, lngBytesReturned)
        lpszBuffer = AnsiBufferText(buffer, lpszBuffer)
    End Function
    Function FT_Write(ByVal lngHandle As Integer, ByRef lpszBuffer As String, ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer
        Dim buffer() As Byte = AnsiBuffer(lpszBuffer)
        FT_Write = FT_Write_Bytes(lngHandle, buffer, lngBufferSize, lngBytesWritten)
        lpszBuffer = AnsiBufferText(buffer, lpszBuffer)
    End Function

    ''' <summary>
    ''' One byte per character, as the ANSI marshalling of a Windows driver call gives; Nothing
    ''' stays a null pointer.
    ''' </summary>
    Private ReadOnly AnsiCharacters As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
    Private Function AnsiBuffer(ByVal text As String) As Byte()
        If text Is Nothing Then Return Nothing
        Return AnsiCharacters.GetBytes(text & ChrW(0))
    End Function
    Private Function AnsiBufferText(ByVal buffer() As Byte, ByVal text As String) As String
        If buffer Is Nothing Then Return text
        Return AnsiCharacters.GetString(buffer, 0, buffer.Length - 1)
    End Function

    Declare Function FT_WriteByte Lib "FTD2XX.DLL" Alias "FT_Write" (ByVal lngHandle As Integer, ByRef lpszBuffer As Object, ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer
#End Region
#Region "DLL CONFIGURATION FUNCTIONS:(UART MODE)"
    Declare Function FT_SetBaudRate Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal lngBaudRate As Integer) As Integer
    Declare Function FT_SetDataCharacteristics Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal byWordLength As Byte, ByVal byStopBits As Byte, ByVal byParity As Byte) As Integer
    Declare Function FT_SetFlowControl Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal intFlowControl As Short, ByVal byXonChar As Byte, ByVal byXoffChar As Byte) As Integer
    Declare Function FT_SetDtr Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_ClrDtr Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_SetRts Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_ClrRts Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_GetModemStatus Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lngModemStatus As Integer) As Integer
    Declare Function FT_SetChars Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal byEventChar As Byte, ByVal byEventCharEnabled As Byte, ByVal byErrorChar As Byte, ByVal byErrorCharEnabled As Byte) As Integer
    Declare Function FT_Purge Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal lngMask As Integer) As Integer
    Declare Function FT_SetTimeouts Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal lngReadTimeout As Integer, ByVal lngWriteTimeout As Integer) As Integer
    Declare Function FT_GetQueueStatus Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lngRxBytes As Integer) As Integer
    Declare Function FT_SetBreakOn Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_SetBreakOff Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_GetStatus Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lngRxBytes As Integer, ByRef lngTxBytes As Integer, ByRef lngEventsDWord As Integer) As Integer
    Declare Function FT_SetEventNotification Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal dwEventMask As Integer, ByVal pVoid As Integer) As Integer
#End Region

#Region "DLL CONFIGURATION FUNCTIONS:(BITBANG MODE)"
    Declare Function FT_ResetDevice Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_CyclePort Lib "FTD2XX.DLL" (ByVal lngHandle As Integer) As Integer
    Declare Function FT_GetBitMode Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef intData As Object) As Integer
    Declare Function FT_SetBitMode Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByVal intMask As Byte, ByVal intMode As Byte) As Integer
    Declare Function FT_SetLatencyTimer Lib "FTD2XX.DLL" (ByVal Handle As Integer, ByVal pucTimer As Byte) As Integer
    Declare Function FT_GetLatencyTimer Lib "FTD2XX.DLL" (ByVal Handle As Integer, ByRef ucTimer As Integer) As Integer
#End Region

#Region "DLL FUNCTIONS FOR WINDOWS 2000:"
    Declare Function FT_W32_CreateFile Lib "FTD2XX.DLL" (ByRef lpszName As String, ByVal dwAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As LPSECURITY_ATTRIBUTES, ByVal dwCreate As Integer, ByVal dwAttrsAndFlags As Integer, ByVal hTemplate As Integer) As Integer
    Declare Function FT_W32_CloseHandle Lib "FTD2XX.DLL" (ByVal ftHandle As Integer) As Integer
    Declare Function FT_W32_ReadFile Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpszBuffer As String, ByVal lngBufferSize As Integer, ByRef lngBytesReturned As Integer, ByRef lpftOverlapped As lpOverlapped) As Integer
    Declare Function FT_W32_WriteFile Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpszBuffer As String, ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer, ByRef lpftOverlapped As lpOverlapped) As Integer
    Declare Function FT_W32_GetOverlappedResult Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpftOverlapped As lpOverlapped, ByRef lpdwBytesTransferred As Integer, ByVal bWait As Boolean) As Integer
    Declare Function FT_W32_GetCommState Lib "FTD2XX.DLL" (ByVal lngHandle As Object, ByRef lpftDCB As FTDCB) As Integer
    Declare Function FT_W32_SetCommState Lib "FTD2XX.DLL" (ByVal lngHandle As Object, ByRef lpftDCB As FTDCB) As Integer
#End Region

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Declare Function CreateEvent Lib "kernel32" Alias "CreateEventA" (ByVal lpEventAttributes As Integer, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByRef lpName As String) As Integer
    Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Declare Function SetEvent Lib "kernel32" (ByVal hHandle As Integer) As Integer
    Declare Function CreateThread Lib "kernel32" (ByRef lpThreadAttributes As Object, ByVal dwStackSize As Integer, ByVal lpStartAddress As Integer, ByRef lpParameter As Object, ByVal dwCreationFlags As Integer, ByRef lpThreadID As Integer) As Integer
    Declare Function TerminateThread Lib "kernel32" (ByVal hThread As Integer, ByVal dwExitCode As Integer) As Integer
    Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Declare Function agGetAddressForObject Lib "apigid32.dll" (ByRef object_Renamed As Object) As Integer

#Region "PROGRAMMER DLL DECLARATIONS:"
    ''' <summary>
    ''' Field order and sizes must match the driver's program-data layout, so fields cannot be
    ''' reordered or resized.
    ''' </summary>
    Public Structure FT_PROGRAM_DATA
        Dim signature1 As Integer 'First signature value. Will always be 0x00000000
        Dim signature2 As Integer 'Second signature value. Will always be 0xffffffff
        Dim version As Integer    'EEPROM structure version. Use this member to determine which of the following structures the EEPROM data corresponds to (see structure definition comments below)
        Dim VendorId As Short 'Device vendor ID. Used in conjunction with ProductId to load the correct VCP drivers for the device on startup
        Dim ProductId As Short    'Device product ID. Used in conjunction with VendorId to load the correct VCP drivers for the device on startup
        Dim Manufacturer As Integer  'Pointer to a null-terminated control string corresponding to the device manufacturer name
        Dim ManufacturerId As Integer    'Points to a null-terminated control string corresponding to the device manufacturer ID
        Dim Description As Integer    'Pointer to a null-terminated control string corresponding to the device description
        Dim SerialNumber As Integer   'Pointer to a null-terminated control string corresponding to the device serial number
        Dim MaxPower As Short 'Maximum power required for the applicable configuration of the device, in mA. Used by the host PC to determine whether or not to allocate resources to this device. There is a trade-off between the number of peripherals connected and allowed current consumption. Do not over-specify this value. Specify it to the amount stated in the datasheet e.g. 20mA, 50mA, 100mA, etc.
        Dim PnP As Short  'Plug and Play enable/disable.When set to 0x00 the device ignores the fact that an EEPROM is present and the host PC will recognize the device as a Generic Serial Converter. When set to any other value a check is made for the validity of the EEPROM contents, and providing the check succeeds the host PC will load the VCP drivers and this will be transparent to the end user.
        Dim SelfPowered As Short  'Reflects the state of the bus power controller. When set to 0x01 the device requires its own power, which does not flow through the USB cable, and the host PC will add this to the total current required for all the devices connected. Clear this member to zero if the device is bus powered. Note that this setting is only valid when the device is configured.
        Dim RemoteWakeup As Short 'Determines whether or not the device is capable of remote wake up. When set to anything other than zero allows the host PC to do a wakeup, in either normal or suspend state. Note that this setting is only valid when the device is configured.
        Dim Rev4 As Byte  'Non-zero if the chip revision data is held in EEPROM
        Dim IsoIn As Byte 'Non-zero if reading data from the device uses double-buffering (valid for FT232R devices only)
        Dim IsoOut As Byte    'Non-zero if writing data to the device uses double-buffering (valid for FT232R devices only)
        Dim PullDownEnable As Byte    'Non-zero if pull down in suspend mode enabled (valid for FT232R devices only)
        Dim SerNumEnable As Byte  'Non-zero if serial number to be used
        Dim USBVersionEnable As Byte  'Non-zero if USB version number enabled (valid for FT232R devices only)
        Dim USBVersion As Short   'BCD of the USB version number. The USB version number. This should be set to 2.0 (0x200) for the FT-X devices. This value is used to indicate to the host PC whether or not the device will comply with the stated USB specification. A value of BCD 0x0200 would mean that the device would comply to USB specification 2.00. If in doubt set the value to 0x0200. Whether or not the PC can use the information provided in this descriptor depends on the PC operating system. Different PC OS respond in different ways.
        Dim Rev5 As Byte  'Non-zero if the chip revision data is held in EEPROM
        Dim IsoInA As Byte    'Non-zero if reading data from the device uses double-buffering (valid for FT232R devices only)
        Dim IsoInB As Byte    'Non-zero if reading data from the device uses double-buffering (valid for FT232R, FT2232 devices only)
        Dim IsoOutA As Byte   'Non-zero if writing data to the device uses double-buffering (valid for FT232R devices only)
        Dim IsoOutB As Byte   'Non-zero if writing data to the device uses double-buffering (valid for FT2232 devices only)
        Dim PullDownEnable5 As Byte   'Non-zero if pull down in suspend mode enabled (valid for FT232R, FT2232 devices only)
        Dim SerNumEnable5 As Byte 'Non-zero if serial number to be used (valid for FT232R, FT2232 devices only)
        Dim USBVersionEnable5 As Byte 'Non-zero if USB version number enabled (valid for FT232R, FT2232 devices only)
        Dim USBVersion5 As Short  'BCD of the USB version number. The USB version number. This should be set to 2.0 (0x200) for the FT-X devices. This value is used to indicate to the host PC whether or not the device will comply with the stated USB specification. A value of BCD 0x0200 would mean that the device would comply to USB specification 2.00. If in doubt set the value to 0x0200. Whether or not the PC can use the information provided in this descriptor depends on the PC operating system. Different PC OS respond in different ways.
        Dim AlsHighCurrent As Byte    'Non-zero if interface is high current (valid for FT232R, FT2232 devices only)
        Dim BlsHighCurrent As Byte    'Non-zero if interface is high current (valid for FT232R, FT2232 devices only)
        Dim IFAlsFifo As Byte 'Non-zero if interface is 245 FIFO (valid for FT2232D devices only)
        Dim IFAlsFifoTar As Byte  'Non-zero if interface is 245 FIFO CPU target (valid for FT2232D devices only)
        Dim IFAlsFastSer As Byte  'Non-zero if interface is Fast serial (valid for FT2232 devices only)
        Dim AlsVCP As Byte    'Non-zero if interface is to use VCP drivers (valid for FT2232D devices only)
        Dim IFBlsFifo As Byte 'Non-zero if interface is 245 FIFO (valid for FT2232D devices only)
        Dim IFBlsFifoTar As Byte  'Non-zero if interface is 245 FIFO CPU target (valid for FT2232D devices only)
        Dim IFBlsFastSer As Byte  'Non-zero if interface is Fast serial (valid for FT2232 devices only)
        Dim BlsVCP As Byte    'Non-zero if interface is to use VCP drivers (valid for FT2232D devices only)
        Dim UseExtOSC As Byte 'Non-zero if using external oscillator (valid for FT232B, FT2232, and FT232R devices only)
        Dim HighDriveIOs As Byte  'Non-zero if using high drive I/Os (valid for FT2232D devices only)
        Dim EndPointSize As Byte  'Endpoint size (valid for FT2232, FT232R, FT2232, and FT232R devices only)
        Dim PullDownEnableR As Byte   'Non-zero if pull down enabled (valid for FT232R, FT2232 devices only)
        Dim SerNumEnableR As Byte 'Non-zero if serial number to be used (valid for FT232R, FT2232 devices only)
        Dim InvertTXD As Byte 'Non-zero if invert TXD (valid for FT232R devices only)
        Dim InvertRXD As Byte 'Non-zero if invert RXD (valid for FT232R devices only)
        Dim InvertRTS As Byte 'Non-zero if invert RTS (valid for FT232R devices only)
        Dim InvertCTS As Byte 'Non-zero if invert CTS (valid for FT232R devices only)
        Dim InvertDTR As Byte 'Non-zero if invert DTR (valid for FT232R devices only)
        Dim InvertDSR As Byte 'Non-zero if invert DSR (valid for FT232R devices only)
        Dim InvertDCD As Byte 'Non-zero if invert DCD (valid for FT232R devices only)
        Dim InvertRI As Byte  'Non-zero if invert RI (valid for FT232R devices only)
        Dim Cbus0 As Byte 'Cbus Mux control (valid for FT232R devices only)
        Dim Cbus1 As Byte 'Cbus Mux control (valid for FT232R devices only)
        Dim Cbus2 As Byte 'Cbus Mux control (valid for FT232R devices only)
        Dim Cbus3 As Byte 'Cbus Mux control (valid for FT232R devices only)
        Dim Cbus4 As Byte 'Cbus Mux control (valid for FT232R devices only)
        Dim RIsVCP As Byte    'non-zero if using VCP drivers (valid for FT232R devices only)
    End Structure
#End Region

#Region "PROGRAMMER DLL FUNCTION DECLARATIONS"
    Declare Function FT_EE_Program Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpData As FT_PROGRAM_DATA) As Integer
    Declare Function FT_EE_Read Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpData As FT_PROGRAM_DATA) As Integer
    Declare Function FT_EE_UASize Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef lpdwSize As Integer) As Integer
    Declare Function FT_EE_UAWrite Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef pucData As String, ByVal dwDataLen As Integer) As Integer
    Declare Function FT_EE_UARead Lib "FTD2XX.DLL" (ByVal lngHandle As Integer, ByRef pucData As String, ByVal dwDataLen As Integer, ByRef lpdwBytesRead As Integer) As Integer
#End Region

    ''' <summary>
    ''' Thrown by Send_StringEx and Receive_StringEx instead of returning a failure value. The
    ''' Reason records the cause.
    ''' </summary>
    Public Class Exception_UdiConnectionFailed
        Inherits Exception
#Region "Reason of Failure - Data Member"
        Public Enum Reason
            SEND_STRING_ERROR
            READ_TIMEOUT
            FTDI_READ_ERROR
        End Enum
        Private m_Reason As Reason
#End Region

#Region "Constructor"
        Public Sub New(ByVal failureReason As Reason)

            m_Reason = failureReason
        End Sub
#End Region

    End Class

#Region "Send String"
    ''' <summary>
    ''' Copies Str into the 256-character buffer and writes Length characters from it, so Length
    ''' must not exceed 256. Success means only that FT_Write returned FT_OK; lngBytesWritten is not
    ''' compared with Length.
    ''' </summary>
    Function Send_String(ByRef Str As String, ByRef Length As Integer) As Boolean
        strWriteBuffer.Value = Str
        lngBytesWritten = 0
        If FT_Write(lngHandle, strWriteBuffer.Value, Length, lngBytesWritten) <> FT_OK Then
            Send_String = False
            ConnectionFailed_Flag = True
        Else
            Send_String = True
        End If

    End Function


    Sub Send_StringEx(ByRef Str As String, ByRef Length As Integer)
        If Not Send_String(Str, Length) Then
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.SEND_STRING_ERROR)
        End If
    End Sub
#End Region
#Region "Receive String"

    ''' <summary>
    ''' Reads until Length characters have been gathered, a read returns zero bytes (timeout), or
    ''' the driver reports a status other than FT_OK or FT_IO_ERROR. Each call to FT_Read asks
    ''' for the full Length.
    ''' </summary>
    Function Receive_String(ByRef Length As Integer) As String
        flTimedout = False : flFatalError = False
        lngTotalBytesRead = 0 : strLoggerBuffer = ""
        Do
            lngBytesRead = 0
            ftStatus = FT_Read(lngHandle, strReadBuffer.Value, Length, lngBytesRead)
            ' FT_IO_ERROR keeps the loop going like FT_OK, but the check after the loop
            ' still returns an empty string if it was the last status.
            If ftStatus = FT_OK Or ftStatus = FT_IO_ERROR Then
                If lngBytesRead > 0 Then
                    strLoggerBuffer = strLoggerBuffer & Left(strReadBuffer.Value, lngBytesRead)
                    lngTotalBytesRead = lngTotalBytesRead + lngBytesRead
                Else
                    flTimedout = True
                    ConnectionFailed_Flag = True
                End If
            Else
                flFatalError = True
                ConnectionFailed_Flag = True
            End If
        Loop Until lngTotalBytesRead = Length Or flTimedout = True Or flFatalError = True
        ' Only the status of the last read counts. For example, with Length 21, reads returning 15
        ' bytes and then 0 bytes (timeout) yield the 15 characters with flTimedout set.
        If ftStatus = FT_OK Then
            Receive_String = strLoggerBuffer
        Else
            Receive_String = ""
        End If

    End Function

    ''' <summary>
    ''' Single read with no retry. Unlike Receive_String, this does not clear strLoggerBuffer or
    ''' lngTotalBytesRead, so the returned text is everything gathered since the last Receive_String
    ''' plus this read. A zero-byte read (timeout) throws READ_TIMEOUT, a driver error FTDI_READ_ERROR.
    ''' </summary>
    Function Receive_StringEx(ByRef Length As Integer) As String
        ' These locals hide the module fields of the same name, so this function leaves the
        ' module-level ftStatus untouched.
        Dim ftStatus As Integer = 0
        Dim lngBytesRead As Integer = 0
        Receive_StringEx = ""
        ftStatus = FT_Read(lngHandle, strReadBuffer.Value, Length, lngBytesRead)

        If ftStatus = FT_OK Or ftStatus = FT_IO_ERROR Then
            If lngBytesRead > 0 Then
                strLoggerBuffer = strLoggerBuffer & Left(strReadBuffer.Value, lngBytesRead)
                lngTotalBytesRead = lngTotalBytesRead + lngBytesRead
            Else
                Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.READ_TIMEOUT)
            End If
        Else
            Throw New Exception_UdiConnectionFailed(Exception_UdiConnectionFailed.Reason.FTDI_READ_ERROR)
        End If

        Receive_StringEx = strLoggerBuffer

    End Function
#End Region

    ''' <summary>
    ''' Opens by the description that InitialPort stored in strDescription, so InitialPort must have
    ''' run first. isPortOpened is set only on success.
    ''' </summary>
    Function OpenPort() As Boolean

        If FT_OpenEx(strDescription.Value, FT_OPEN_BY_DESCRIPTION, lngHandle) <> FT_OK Then
            OpenPort = False
        Else
            OpenPort = True
            isPortOpened = True
        End If

    End Function


    Sub ResetFTport()
        FT_ResetDevice(lngHandle)


    End Sub

    ''' <summary>
    ''' Only clears the flag. FT_Close is not called, and lngHandle keeps its value.
    ''' </summary>
    Sub ClosePort()
        isPortOpened = False
    End Sub

    ''' <summary>
    ''' Order: count devices, read the description and serial of device index 0, open it by
    ''' description, then set 57600 baud 8N1, no flow control, the read timeout, and the event
    ''' character. Any failing step returns False with flFailed left True.
    ''' </summary>
    Function InitialPort() As Boolean
        flFailed = True
        If FT_GetNumDevices(lngNumDevices, vbNullString, FT_LIST_BY_NUMBER_ONLY) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If

        ' The FT_OPEN_BY_* value in the flags picks which string FT_ListDevices returns for the
        ' given index, so index 0 always selects the first listed device.
        If FT_ListDevices(0, strDescription.Value, FT_LIST_BY_INDEX Or FT_OPEN_BY_DESCRIPTION) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If


        If FT_ListDevices(0, strSerialNumber.Value, FT_LIST_BY_INDEX Or FT_OPEN_BY_SERIAL_NUMBER) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If
        If FT_OpenEx(strDescription.Value, FT_OPEN_BY_DESCRIPTION, lngHandle) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If
        ftStatus = FT_SetBaudRate(lngHandle, 57600)
        If ftStatus <> FT_OK Then
            InitialPort = False
            Exit Function
        End If

        If FT_SetDataCharacteristics(lngHandle, FT_BITS_8, FT_STOP_BITS_1, FT_PARITY_NONE) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If

        If FT_SetFlowControl(lngHandle, FT_FLOW_NONE, 0, 0) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If

        ' Read timeout of 1000 ms.
        If FT_SetTimeouts(lngHandle, DEFAULT_READ_TIMEOUT, 0) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If

        ' Sets event character 126 as enabled and leaves the error character disabled.
        If FT_SetChars(lngHandle, 126, 1, 0, 0) <> FT_OK Then
            InitialPort = False
            Exit Function
        End If
        isPortInitialized = True
        InitialPort = True

        ' Only isPortOpened is cleared. isPortInitialized stays True, and the driver handle is
        ' left as is.
        ClosePort()
    End Function

    ''' <summary>
    ''' Sets the read timeout to 2000 ms. TimeOut1s sets it back to DEFAULT_READ_TIMEOUT (1000 ms).
    ''' </summary>
    Function TimeOut2s() As Boolean

        If FT_SetTimeouts(lngHandle, 2000, 0) <> FT_OK Then
            TimeOut2s = False
            Exit Function
        End If
        TimeOut2s = True
    End Function
    Function TimeOut1s() As Boolean

        If FT_SetTimeouts(lngHandle, DEFAULT_READ_TIMEOUT, 0) <> FT_OK Then
            TimeOut1s = False
            Exit Function
        End If
        TimeOut1s = True
    End Function

    ''' <summary>
    ''' One byte out, then the device must echo the same byte back. Returns False on a write
    ''' failure, a read failure or timeout, or a mismatch.
    ''' </summary>
    Function SendChar_FT(ByRef CharToSend As Short) As Boolean
        Dim CharReceived As Byte
        Dim CharSent As Byte

        ' Narrowing Short to Byte is overflow-checked, so a value outside 0 to 255 throws
        ' OverflowException instead of being sent.
        CharSent = CharToSend

        If myFT_Write_Byte(CharSent) = False Then
            Return False
        End If
        If myFT_Read_Byte(CharReceived) = False Then
            Return False
        End If
        If CharSent <> CharReceived Then
            Return False
        End If
        Return True
    End Function

    Sub SeeIfUsbComInitialized()

        InitialPort()
    End Sub

    ''' <summary>
    ''' Sequence: drain pending input, then send the 255 prefix and command &amp;HF2, skip one
    ''' length byte, and read up to 21 characters. If fewer than 20 arrive, it falls back to command
    ''' &amp;H3A.
    ''' </summary>
    Function Read_SN() As String

        Dim SerialNumber As String
        OpenPort()
        ' This first read only clears stale input, and its result is overwritten. When nothing is
        ' pending it waits for the read timeout.
        Dim SnFound As String = Receive_String(21)

        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Read_SN_cmd)                'Ask for SN (OEM)
        Dim SigLength As Byte
        myFT_Read_Byte(SigLength)

        SnFound = Receive_String(21)                'Receive The Oem SN
        SerialNumber = SnFound.Trim


        If Len(SnFound) < 20 Then
            SendChar_FT(HeaderCmd)
            myFT_Write_Byte(ReadSNCmd)
            SnFound = Receive_String(21)
            SerialNumber = Mid(SnFound, 1, 20)
        End If

        ' After the prefix the serial is cut to 20 characters. For example, "N" plus 19 characters
        ' becomes "ON" plus the first 18 of them.
        If Left(SerialNumber, 1) = "N" Then
            SerialNumber = "O" + SerialNumber
            SerialNumber = Left(SerialNumber, 20)
        End If
        ClosePort()
        Return SerialNumber
    End Function

    ''' <summary>
    ''' The serial under which firmware files are matched: Read_SN's rule for a serial that begins
    ''' with "N", an "O" in front and cut to 20 characters.
    ''' </summary>
    Function Update_Russian_SN(ByVal SerialNumber As String) As String
        If SerialNumber.StartsWith("N") Then
            SerialNumber = Left("O" + SerialNumber, 20)
        End If
        Return SerialNumber
    End Function

    ''' <summary>
    ''' Sends &amp;H3A without the 255 prefix and reads 25 bytes. The serial is taken as characters
    ''' 6 to 25 of the decoded text.
    ''' </summary>
    Function Read_SN_Programmer() As String
        Dim SerialNumber As String
        Dim SnFound As String
        OpenPort()
        myFT_Write_Byte(ReadSNCmd)
        Dim BytesReceived() As Byte = myFT_Read_Bytes(16 + 9)
        ' Mid below counts characters, not bytes, so the positions hold only while every received
        ' byte decodes to one character. The array has 26 elements, so a trailing zero byte is
        ' decoded too.
        SnFound = System.Text.Encoding.UTF8.GetString(BytesReceived)
        SnFound = Mid(SnFound, 6, 20)
        ClosePort()
        SerialNumber = SnFound.Trim

        If Len(SnFound) > 20 Then
            SerialNumber = Mid(SnFound, 1, 20)
        End If
        Return SerialNumber
    End Function

    ''' <summary>
    ''' Sends the high byte and then the low byte, each with an echo check. For example, 4660
    ''' (&amp;H1234) sends 18 and then 52.
    ''' </summary>
    Sub SendWord_FT(ByRef Word As Short)
        Dim Msb As Short
        Dim Lsb As Short

        ' Int floors Word / 256, and Mod keeps the sign, so a negative Word gives negative parts
        ' that throw in SendChar_FT. Word must be 0 to 32767.
        Msb = Int(Word / 256)
        Lsb = Word Mod 256


        SendChar_FT(Msb)
        SendChar_FT(Lsb)

    End Sub
    Function myFT_Write_Byte(ByVal x As Byte) As Boolean

        Dim lngBytesWritten As Long

        Dim ftStatus As Integer

        ' This declares two elements (0 and 1). Only element 0 is filled, and the count passed is
        ' 1.
        Dim MyNewArray(1) As Byte
        MyNewArray(0) = x


        ftStatus = FT_Write_Bytes(lngHandle, MyNewArray, 1, lngBytesWritten)


        If ftStatus = FT_OK And lngBytesWritten = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    Function myFT_Read_Bytes(ByVal Len As Integer) As Byte()

        Dim ftStatus As Integer

        Dim lngBytesReturned As Long


        ' Declares Len + 1 elements but requests Len bytes. The array is returned whatever the
        ' status, and bytes not received stay 0.
        Dim MyFtArray(Len) As Byte

        ftStatus = FT_Read_Bytes(lngHandle, MyFtArray, Len, lngBytesReturned)

        Return MyFtArray

    End Function
    ''' <summary>
    ''' x is changed only on success. A driver error or a timeout with no byte returns False.
    ''' </summary>
    Function myFT_Read_Byte(ByRef x As Byte) As Boolean

        Dim ftStatus As Integer

        Dim lngBytesReturned As Long


        Dim MyFtArray(1) As Byte

        ftStatus = FT_Read_Bytes(lngHandle, MyFtArray, 1, lngBytesReturned)
        If ftStatus = FT_OK And lngBytesReturned = 1 Then
            x = MyFtArray(0)
            Return True
        End If
        Return False


    End Function

    Function WB(ByVal x As Byte) As Boolean
        Return myFT_Write_Byte(x)
    End Function

    ''' <summary>
    ''' Reads the hardware serial first (which opens and closes the port), then writes a
    ''' 20-character record: the first 15 serial characters plus one character each for hour,
    ''' minute, month, day and Year - 2000.
    ''' </summary>
    Function UpdateRTC() As Boolean

        Dim myDate As Date = Date.Now
        Dim Hr As Integer
        Dim Min As Integer
        Dim Month As Integer
        Dim Day As Integer
        Dim Yr As Integer
        Dim HWsn As String

        HWsn = Read_HW_SN()
        Hr = myDate.Hour
        Min = myDate.Minute
        Month = myDate.Month
        Day = myDate.Day
        Yr = myDate.Year - 2000

        ' Mid keeps at most 15 characters, so the record is 20 characters long only when the
        ' hardware serial has at least 15. For example, at 14:05 the two time characters are
        ' Chr(14) and Chr(5).
        HWsn = Mid(HWsn, 1, 15) + Chr(Hr) + Chr(Min) + Chr(Month) + Chr(Day) + Chr(Yr)
        OpenPort()
        UpdateRTC = SendChar_FT(HeaderCmd)
        UpdateRTC = SendChar_FT(Enter_PCB_SN_cmd) And UpdateRTC  'Write Mode '

        ' The record is sent only after both prefix bytes have been sent, whatever their echoes;
        ' True only when both echoes and the write succeed.
        UpdateRTC = Send_String(HWsn, 20) And UpdateRTC
        ClosePort()
    End Function

    ''' <summary>
    ''' Does not call OpenPort. Sends the 255 prefix and then &amp;H31, each with an echo check.
    ''' </summary>
    Function Activate_Software() As Boolean


        SendChar_FT(HeaderCmd)
        SendChar_FT(Activate_UDI_cmd)

    End Function
    ''' <summary>
    ''' Command &amp;H53 after the 255 prefix. Reads 21 characters and keeps the first 20.
    ''' </summary>
    Function Read_HW_SN() As String

        Dim HwSn As String
        OpenPort()

        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Read_PCB_SN_cmd)


        Dim HwSnString As String
        HwSnString = Receive_String(21)

        ClosePort()

        HwSn = Mid(HwSnString, 1, 20)
        Return HwSn

    End Function

    ''' <summary>
    ''' Command &amp;H56. Reads 23 characters but returns only the first 20.
    ''' </summary>
    Function Read_Boot_Ver() As String

        Dim BootString As String
        OpenPort()
        'Read Boot Version


        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Read_Boot_Ver_cmd)


        BootString = Receive_String(23)
        ClosePort()
        Return Mid(BootString, 1, 20)

    End Function

    ''' <summary>
    ''' Does not call OpenPort, so it relies on the port state left by the caller. Characters 1 to
    ''' 22 are the version, and the 23rd is read as a number.
    ''' </summary>
    Function Read_HW_Ver() As Boolean
        Dim TheHwVersion As String
        Dim HwVersionByte As Short
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Read_HW_Ver_cmd)
        Dim HwVerString As String
        HwVerString = Receive_String(23)
        TheHwVersion = Mid(HwVerString, 1, 22)
        ' Fewer than 23 characters received means the version was not read.
        If Len(HwVerString) < 23 Then Return False
        HwVersionByte = Asc(Mid(HwVerString, 23, 1))
        Return True
    End Function

    ''' <summary>
    ''' Pads the version name to at least 20 characters, then sends exactly 20 after the 255 prefix
    ''' and command &amp;H50. Longer names are cut at 20.
    ''' </summary>
    Function Send_Micro_SW_Ver() As Boolean
        Dim Str As String
        Str = Software_Version_Name_fromTheFile
        Dim Len As Short
        Dim Len_ As Short
        Len = Microsoft.VisualBasic.Len(Str)
        If Len < 20 Then
            ' Runs from Len to 20 inclusive, adding 21 - Len spaces. For example, a 4-character
            ' name gets 17 spaces (21 characters), and only the first 20 are sent.
            For Len_ = Len To 20
                Str = Str & " "
            Next Len_
        End If

        OpenPort()
        SendChar_FT(HeaderCmd)
        SendChar_FT(Enter_Micro_SW_Ver_cmd)  'Write Mode '

        Send_String(Str, 20)


        ClosePort()

    End Function

    ''' <summary>
    ''' Writes exactly 256 bytes from x, so x must hold at least 256 elements. The block counts as
    ''' accepted only if the reply equals "3".
    ''' </summary>
    Function SendBlock(ByVal x() As Byte) As Boolean

        Dim lngBytesWritten As Long
        Dim MicroReplyString As String
        Dim BlockAccepted As Boolean

        BlockAccepted = True
        ftStatus = FT_Write_Bytes(lngHandle, x, 256, lngBytesWritten) 'First One Write Cycle   Ok
        ' The reply comes from Receive_StringEx, which adds to strLoggerBuffer, so the buffer is
        ' emptied first. It throws rather than returning False when nothing arrives within the
        ' read timeout.
        strLoggerBuffer = ""
        MicroReplyString = Receive_StringEx(1)

        If MicroReplyString = "3" Then
            BlockAccepted = True
        Else
            BlockAccepted = False

        End If
        Return BlockAccepted

    End Function

    ''' <summary>
    ''' Command &amp;H52. Reads 21 characters and keeps the first 20.
    ''' </summary>
    Public Function Read_Software_Ver() As String

        Dim Software_Version As String

        OpenPort()
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Read_Micro_SW_Ver_cmd)

        Software_Version = Receive_String(21)
        ClosePort()
        Read_Software_Ver = Mid(Software_Version, 1, 20)
    End Function

End Module
