' Shows a two-level logbook: a list of UDI log groups and, for the selected group, its dive files.
' Each time the control becomes visible, the group list is rebuilt. Clicking a group highlights it
' and fills the dive list with date-time labels, keeping each raw file name in the item's Tag.
' Loading a dive passes the group text and that Tag to the displayer given through
' SetItsDiveDisplayer, which must be set first. Delete acts on whichever list was clicked last,
' tracked by two flags, then reloads.
Imports DiveSimFilesSystem

Public Class UDILogbookWindow

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each list click sets one of these flags true and the other false; both stay false until the
    ''' first click, so delete does nothing before then.
    ''' </summary>
    Private isUdisFocused As Boolean
    Private isDivesFocused As Boolean

    ''' <summary>
    ''' LoadSelectedDive calls this directly, so it must be assigned before a dive can be loaded.
    ''' </summary>
    Private itsDiveDisplayer As IDiveDisplayer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetItsDiveDisplayer(ByVal dive_displayer As IDiveDisplayer)
        itsDiveDisplayer = dive_displayer
    End Sub

    ''' <summary>
    ''' Both lists are cleared, so any dive selection is lost; an exception while reading the groups
    ''' is swallowed and leaves the lists partly filled.
    ''' </summary>
    Public Sub LoadLogs()
        Try
            Dim lp_udi As Integer
            Dim arrUdis() As String = FilesManager.GetUDILogsList()

            listDives.Items.Clear()
            listUdis.Items.Clear()
            For lp_udi = 0 To arrUdis.Length - 1
                listUdis.Items.Add(arrUdis(lp_udi))
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUdis.Click
        Dim arrDives() As String
        Dim lp_item As Integer

        isDivesFocused = False
        isUdisFocused = True

        ' The focus flags are already updated, so groups count as focused even when this exits
        ' early.
        If Me.listUdis.SelectedItems.Count <> 1 Then Exit Sub

        Dim i As Integer
        ' Every item is reset first, so only the current selection keeps the highlight.
        For i = 0 To listUdis.Items.Count - 1
            listUdis.Items(i).BackColor = System.Drawing.Color.White
            listUdis.Items(i).ForeColor = System.Drawing.Color.Black
        Next

        listUdis.SelectedItems(0).BackColor = Color.FromArgb(47, 106, 197)
        listUdis.SelectedItems(0).ForeColor = Color.White

        arrDives = FilesManager.GetUDILogFilesList(listUdis.SelectedItems(0).Text)

        listDives.Items.Clear()

        For lp_item = 0 To arrDives.Length - 1
            listDives.Items.Add(LogHeaderFile.NameToDateTimeIndex(arrDives(lp_item)))
            ' The visible text is only a label; loading and deleting use the raw name stored here.
            listDives.Items(listDives.Items.Count - 1).Tag = arrDives(lp_item)
        Next lp_item

    End Sub

    Private Sub btnLoadDive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDive.Click

        LoadSelectedDive()

    End Sub

    Private Sub listDives_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listDives.DoubleClick

        LoadSelectedDive()

    End Sub

    Private Sub LoadSelectedDive()
        ' Nothing happens unless exactly one group and exactly one dive are selected.
        If listUdis.SelectedItems.Count = 1 Then
            If listDives.SelectedItems.Count = 1 Then
                itsDiveDisplayer.OnUDILogDiveDisplay(listUdis.SelectedItems(0).Text, CType(listDives.SelectedItems(0).Tag, String))

            End If
        End If
    End Sub

    Private Sub UDILogbookWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible Then
            LoadLogs()
        End If

    End Sub

    Private Sub btnDive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDive.Click

        If isUdisFocused Then
            If Me.listUdis.SelectedItems.Count <> 1 Then Exit Sub
            If MessageBox.Show("You are about to delete a group of dives" & ControlChars.Cr & ControlChars.Cr _
            & "Dive of '" & listUdis.SelectedItems(0).Text & "' Would be deleted" & ControlChars.Cr & _
            "Delete!", "Delete Group?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                Dim sDirectory As String = FilesManager.GetUDILogsDirectory() & "\" & listUdis.SelectedItems(0).Text
                ' The recursive delete removes the group folder together with every dive file
                ' inside it.
                System.IO.Directory.Delete(sDirectory, True)

            End If
        ElseIf isDivesFocused Then
            If listDives.SelectedItems.Count <> 1 OrElse Me.listUdis.SelectedItems.Count <> 1 Then Exit Sub

            If MessageBox.Show("Dive of '" & listDives.SelectedItems(0).Text & "' Would be deleted" & ControlChars.Cr & _
             "Delete!", "Delete Dive?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' The name in Tag is taken to lack its .pridevio extension, which is added here.
                Dim strFile As String = FilesManager.GetUDILogsDirectory() & "\" & listUdis.SelectedItems(0).Text & "\" & listDives.SelectedItems(0).Tag & ".pridevio"
                System.IO.File.Delete(strFile)

            End If

        End If

        ' This runs after a No answer as well, but not after the early exits above.
        LoadLogs()

    End Sub

    Private Sub listDives_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listDives.Click
        isDivesFocused = True
        isUdisFocused = False
    End Sub

End Class
