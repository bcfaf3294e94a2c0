''' <summary>
''' Declares the callbacks an implementer receives to show a dive and its file from a PC simulation,
''' a UDI simulation or a UDI log, plus two further notifications.
''' </summary>
Public Interface IDiveDisplayer


#Region "Dive Display..."

    'Display Dive
    Sub OnPCSimulationDiveDisplay(ByVal dive As String, ByVal dive_file As String)
    Sub OnUDISimulationDiveDisplay(ByVal dive As String, ByVal dive_file As String)
    Sub OnUDILogDiveDisplay(ByVal udi_sn As String, ByVal dive_file As String)

#End Region

    Sub TextBox1_update(ByVal x As Integer)
    Sub OnDatabaseUDILog()

End Interface
