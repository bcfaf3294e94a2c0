Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestFolder
    ''' <summary>
    ''' A new empty folder made the current one, as the program keeps its files under the current
    ''' folder.
    ''' </summary>
    Function Enter() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "divesim-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Runs a form's or control's own event handler, as its timer or button raises it.
    ''' </summary>
    Sub Raise(ByVal target As Object, ByVal handler As String)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, New Object() {target, EventArgs.Empty})
    End Sub
End Module
