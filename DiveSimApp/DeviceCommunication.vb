''' <summary>
''' Holds the shared serial-link state and protocol constants, and checks whether the selected port
''' answers like the device. It does this by sending a test command and comparing the first
''' character of the reply with the expected one.
''' </summary>
Module DeviceCommunication

#Region "global"
    Public theTimerResetConnection As Timer
    Public Event_Status As Int16                                'FALSE(0)=NoEventSData (NoData);  TRUE(1)=EventSData  (Data)
    Public comPort As Int16                                     ' COM1(1),COM2(2),... COM16(16)
    Public Buffer As String
#End Region

#Region "const"
    ''' <summary>
    ''' Page size in bytes; the programming loops in Program2 use the same 256 as a literal.
    ''' </summary>
    Public Const FPGAPageSize As Short = 256
    Public Const TTWaitAutoDetect As Short = 1500
    Public Const NAK As Int16 = &H13                            ' 19d
    Public Const ACK As Int16 = &H15                            ' 21d
#End Region

#Region "check if COM port is correct"
    Public Function IsTheDevice() As Boolean
        Dim result As Boolean
        Dim reply As String

        OpenPort()
        SendChar_FT(HeaderCmd)
        Send_String(Test_Port_in_cmd, 1)
        reply = Receive_String(1)
        ClosePort()

        ' Only the first character of the reply is compared, so any extra characters do not change
        ' the result.
        reply = Mid$(reply, 1, 1)
        If (Test_Port_out_cmd = reply) Then
            result = True
        Else
            result = False
        End If
        Return result
    End Function
#End Region

End Module
