' File helpers for the programming code. They copy and delete through the late-bound
' Scripting.FileSystemObject, read a whole file as bytes or as a string, and write a string over a
' file. The copy, delete and string-read helpers trap errors and report them as False or an empty
' string, while my_fRead and StringToFile let exceptions propagate.
Option Explicit On 
Module files

#Region "fCopy"
    Public Function fCopy(ByRef file1 As String, ByRef file2 As String) As Boolean
        Dim bRet As Boolean = False
        Dim obj
        ' Any error jumps past the bRet assignment, so the function returns False.
        On Error GoTo ErrorHandler
        obj = CreateObject("Scripting.FileSystemObject")
        obj.CopyFile(file1, file2)
        bRet = True
ErrorHandler:
        If (Not bRet) Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "fDel"
    Public Function fDel(ByRef file1 As String) As Boolean
        Dim bRet As Boolean = False
        Dim obj
        On Error GoTo ErrorHandler
        obj = CreateObject("Scripting.FileSystemObject")
        obj.DeleteFile(file1)
        bRet = True

ErrorHandler:
        If (Not bRet) Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "File Read / Write"
    Public Function my_fRead(ByRef file As String) As Byte()
        Dim info As New System.IO.FileInfo(file)
        Dim numBytes As Long = info.Length

        Dim fs As New System.IO.FileStream(info.FullName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New System.IO.BinaryReader(fs)
        ' ReadBytes takes the length captured from FileInfo, so the whole file comes back as one
        ' array.
        Dim data As Byte() = br.ReadBytes(numBytes)
        br.Close()
        fs.Close()

        Return data
    End Function

    Public Function fRead(ByRef file As String) As String
        Dim bRead As Boolean = False

        On Error GoTo ErrorHandler

        ' Uses the fixed file number 3, which the handler closes on both the success and the error
        ' path.
        FileOpen(3, file, OpenMode.Binary, OpenAccess.Read)
        ' Space builds a string of the file's length so that FileGet reads exactly that many
        ' characters into it.
        fRead = Space(LOF(3))
        FileGet(3, fRead)
        bRead = True

ErrorHandler:
        FileClose(3)

        If (Not bRead) Then
            fRead = ""
        End If

    End Function

#End Region

#Region "file write"
    ''' <summary>
    ''' Returns False only for an empty path. An existing file is replaced, not overwritten in place.
    ''' </summary>
    Public Function StringToFile(ByRef file As String, ByRef toWrite As String) As Boolean

        Dim bOK As Boolean
        bOK = True
        If (file = "") Then
            bOK = False
        Else
            ' File.Delete does not throw for a missing file, so a fresh file is created either
            ' way.
            IO.File.Delete(file)
            FileOpen(2, file, OpenMode.Binary)
            FilePut(2, toWrite, 1)
            FileClose(2)
        End If
        StringToFile = bOK
    End Function

#End Region

End Module
