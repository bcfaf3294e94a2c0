<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Harness
    ''' <summary>
    ''' A new empty folder made the current one, as the program keeps its files under the current
    ''' folder.
    ''' </summary>
    Function EnterNewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "divesim-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Runs a form's or control's own method, e.g. the handler that its timer or button raises.
    ''' </summary>
    Function CallOn(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Sub Raise(ByVal target As Object, ByVal handler As String)
        CallOn(target, handler, target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Plugs in a fresh UDI stand-in: the shipped data file with each given line replacing the
    ''' line of the same key where the file has one such line, and added otherwise.
    ''' </summary>
    Sub PlugInUDI(ByVal ParamArray lines() As String)
        Dim data As New List(Of String)(File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "udi-device.txt")))
        For Each line As String In lines
            Dim key As String = line.Split(" "c)(0) & " "
            If data.FindAll(Function(l) l.StartsWith(key)).Count = 1 Then data.RemoveAll(Function(l) l.StartsWith(key))
            data.Add(line)
        Next
        Dim dataFile As String = Path.Combine(Path.GetTempPath(), "udi-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(dataFile, data)
        Environment.SetEnvironmentVariable("UDI_DEVICE", Nothing)
        Environment.SetEnvironmentVariable("UDI_DEVICE_DATA", dataFile)
    End Sub

    Sub UnplugUDI()
        Environment.SetEnvironmentVariable("UDI_DEVICE", "none")
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs that the next step opens, in turn: each one that shows gets the
    ''' next answer run on it and then closes with OK.
    ''' </summary>
    Sub AnswerDialogs(ByVal ParamArray answers() As Action(Of Form))
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
                                   If dialog Is Nothing Then Return
                                   answered.Add(dialog)
                                   If answered.Count = answers.Length Then timer.Dispose()
                                   answers(answered.Count - 1)(dialog)
                                   dialog.DialogResult = DialogResult.OK
                               End Sub
        timer.Start()
    End Sub
End Module
