Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A new empty folder made the current one, as the program keeps its files under the current
''' folder.
''' </summary>
Module TestFolder
    Function Enter() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "divesim-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function
End Module
