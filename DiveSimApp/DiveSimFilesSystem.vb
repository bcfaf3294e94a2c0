Namespace Global.DiveSimFilesSystem

    ''' <summary>
    ''' One dive as a simulator screen records it: the values kept at its start and end and its
    ''' depth profile, one point per sample, negative below the surface.
    ''' </summary>
    Public Class LogHeaderFile
        Public SN As String
        Public Dive_Counter, Year, Month, [Date], Hour, Minute As Integer
        Public Dmax_pre, SIT, f0_in, OUT_in, CNS_in As Double
        Public Fo2, Alpha, Eta, Conserv_level As Integer
        Public Pn_Start(8) As Double
        Public Depth_sampling, Dive_timer As Integer
        Public Dmax, Time2Fly, CNS_out, OUT_out, f0_out, f0_X As Double
        Public Pn_End(8) As Double
        Public Depths As New ArrayList

        Public Sub AddPoint(ByVal depth As Double)
            Depths.Add(depth)
        End Sub

        ''' <summary>
        ''' A dive file is named sn_DDMMYYhhmm_number_; its row reads "DD/MM/YY - hh:mm - number".
        ''' </summary>
        Public Shared Function NameToDateTimeIndex(ByVal name As String) As String
            Dim parts() As String = name.Split("_"c)
            If parts.Length < 4 OrElse parts(parts.Length - 3).Length <> 10 Then Return name
            Dim d As String = parts(parts.Length - 3)
            Return d.Substring(0, 2) & "/" & d.Substring(2, 2) & "/" & d.Substring(4, 2) & " - " & d.Substring(6, 2) & ":" & d.Substring(8, 2) & " - " & parts(parts.Length - 2)
        End Function
    End Class

    ''' <summary>
    ''' The dive folders, kept under the current folder like Users, Messages and temp: one folder
    ''' per group (a PC simulation name or a UDI serial), one .pridevio file per dive.
    ''' </summary>
    Public Class FilesManager
        Public Shared Function GetPCSimulationsDirectory() As String
            Return GetDirectory("PCSimulations")
        End Function

        Public Shared Function GetUDISimulationsDirectory() As String
            Return GetDirectory("UDISimulations")
        End Function

        Public Shared Function GetUDILogsDirectory() As String
            Return GetDirectory("UDILogs")
        End Function

        Public Shared Function GetPCSimulationsList() As String()
            Return GetGroups(GetPCSimulationsDirectory())
        End Function

        Public Shared Function GetUDISimulationsList() As String()
            Return GetGroups(GetUDISimulationsDirectory())
        End Function

        Public Shared Function GetUDILogsList() As String()
            Return GetGroups(GetUDILogsDirectory())
        End Function

        Public Shared Function GetPCSimulationFilesList(ByVal group As String) As String()
            Return GetDives(IO.Path.Combine(GetPCSimulationsDirectory(), group))
        End Function

        Public Shared Function GetUDISimulationFilesList(ByVal serial As String) As String()
            Return GetDives(IO.Path.Combine(GetUDISimulationsDirectory(), serial))
        End Function

        Public Shared Function GetUDILogFilesList(ByVal serial As String) As String()
            Return GetDives(IO.Path.Combine(GetUDILogsDirectory(), serial))
        End Function

        Public Shared Function LoadPCSimulation(ByVal group As String, ByVal file As String) As String
            Return DiveSimApp.files.fRead(IO.Path.Combine(GetPCSimulationsDirectory(), group, file & ".pridevio"))
        End Function

        Public Shared Function LoadUDISimulation(ByVal serial As String, ByVal file As String) As String
            Return DiveSimApp.files.fRead(IO.Path.Combine(GetUDISimulationsDirectory(), serial, file & ".pridevio"))
        End Function

        Public Shared Function LoadUDILog(ByVal serial As String, ByVal file As String) As String
            Return DiveSimApp.files.fRead(IO.Path.Combine(GetUDILogsDirectory(), serial, file & ".pridevio"))
        End Function

        Private Shared Function GetDirectory(ByVal name As String) As String
            Dim folder As String = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), name)
            IO.Directory.CreateDirectory(folder)
            Return folder
        End Function

        Private Shared Function GetGroups(ByVal folder As String) As String()
            Dim names() As String = IO.Directory.GetDirectories(folder)
            For i As Integer = 0 To names.Length - 1
                names(i) = IO.Path.GetFileName(names(i))
            Next
            Array.Sort(names)
            Return names
        End Function

        ''' <summary>
        ''' The dive files of a group, without their .pridevio ending.
        ''' </summary>
        Private Shared Function GetDives(ByVal folder As String) As String()
            Dim names() As String = IO.Directory.GetFiles(folder, "*.pridevio")
            For i As Integer = 0 To names.Length - 1
                names(i) = IO.Path.GetFileNameWithoutExtension(names(i))
            Next
            Array.Sort(names)
            Return names
        End Function
    End Class

    Public Class Validator
        ''' <summary>
        ''' Minutes as hh:mm, e.g. 94 gives "01:34".
        ''' </summary>
        Public Shared Function GetTimeString(ByVal minutes As Integer) As String
            Return Format(minutes \ 60, "00") & ":" & Format(minutes Mod 60, "00")
        End Function

        ''' <summary>
        ''' True when every character is printable Latin (ASCII); empty text passes.
        ''' </summary>
        Public Shared Function IsLatinName(ByVal text As String) As Boolean
            For Each c As Char In text
                If AscW(c) < 32 OrElse AscW(c) > 126 Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>
    ''' A plain XML file holding one object of type T.
    ''' </summary>
    Public MustInherit Class XmlFile(Of T)
        Public Shared Function Read(ByVal path As String) As T
            Using stream As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                Return CType(New Xml.Serialization.XmlSerializer(GetType(T)).Deserialize(stream), T)
            End Using
        End Function

        Public Sub Write(ByVal path As String)
            Using stream As New IO.FileStream(path, IO.FileMode.Create)
                Call New Xml.Serialization.XmlSerializer(GetType(T)).Serialize(stream, Me)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The index of the user or message groups kept on the PC.
    ''' </summary>
    Public Class UsersGroupsFile
        Inherits XmlFile(Of UsersGroupsFile)
        Public itsGroups As New List(Of String)
    End Class

    ''' <summary>
    ''' One group's entries: 14 user names or 13 messages.
    ''' </summary>
    Public Class UsersGroupFile
        Inherits XmlFile(Of UsersGroupFile)
        Public itsEntries(13) As String
    End Class

End Namespace
