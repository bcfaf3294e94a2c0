' Lists UDI simulation groups from FilesManager in one list and, when a group is clicked, that
' group's dive files in a second list. Each dive is shown by a converted name, while its raw file
' name is kept in the item's Tag. Loading a dive passes the group text and that Tag to the
' displayer given through SetItsDiveDisplayer, so the displayer must be set before any dive is
' loaded. Two flags record which list was clicked last, so the delete button removes either a
' whole group directory or one dive file. Both lists reload whenever the window becomes visible.
Imports DiveSimFilesSystem

Public Class UDISimulatorLogWindow

    ''' <summary>
    ''' Both flags start False, and each list's click handler sets its own flag and clears the
    ''' other. Until a list is clicked, the delete button only reloads the lists.
    ''' </summary>
    Private isUdisFocused As Boolean   ' is udis list view focused
    Private isDivesFocused As Boolean  ' is dives list view focused

    ''' <summary>
    ''' Stays Nothing until SetItsDiveDisplayer is called, and LoadSelectedDive calls through it
    ''' without a check.
    ''' </summary>
    Private itsDiveDisplayer As IDiveDisplayer

    Public Sub SetItsDiveDisplayer(ByVal dive_displayer As IDiveDisplayer)
        itsDiveDisplayer = dive_displayer
    End Sub

    ' load udis log
    Public Sub LoadLogs()
        Try
            Dim udis As String() = FilesManager.GetUDISimulationsList
            ' The dives list is cleared as well, because reloading the groups drops the group
            ' selection that those dive entries belonged to.
            listDives.Items.Clear()
            listUdis.Items.Clear()
            For i As Integer = 0 To udis.Length - 1
                listUdis.Items.Add(udis(i))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub listUdis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listUdis.Click
        isDivesFocused = False
        isUdisFocused = True
        ' Nothing changes unless exactly one group is selected.
        If listUdis.SelectedItems.Count = 1 Then

            'clear the colors
            For i As Integer = 0 To listUdis.Items.Count - 1
                ' Resets every item first, so only the newly chosen group keeps the blue
                ' highlight.
                listUdis.Items(i).BackColor = Color.White
                listUdis.Items(i).ForeColor = Color.Black
            Next

            'select item
            listUdis.SelectedItems(0).BackColor = Color.FromArgb(47, 106, 197)
            listUdis.SelectedItems(0).ForeColor = Color.White

            Dim dives As String() = FilesManager.GetUDISimulationFilesList(listUdis.SelectedItems(0).Text)
            listDives.Items.Clear()
            For i As Integer = 0 To dives.Length - 1
                ' The display text comes from NameToDateTimeIndex, while the Tag keeps the raw
                ' name that loading and deleting need.
                listDives.Items.Add(LogHeaderFile.NameToDateTimeIndex(dives(i)))
                listDives.Items(listDives.Items.Count - 1).Tag = dives(i)
            Next
        End If
    End Sub

    Private Sub UDISimulatorLogWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            LoadLogs()
        End If
    End Sub

    Private Sub btnLoadDive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDive.Click
        LoadSelectedDive()
    End Sub

    Private Sub listDives_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listDives.DoubleClick
        LoadSelectedDive()
    End Sub

    Private Sub LoadSelectedDive()
        ' Both lists must have exactly one selected item; otherwise the displayer is not called.
        If listUdis.SelectedItems.Count = 1 AndAlso _
           listDives.SelectedItems.Count = 1 Then
            itsDiveDisplayer.OnUDISimulationDiveDisplay(listUdis.SelectedItems(0).Text, _
                                                        CStr(listDives.SelectedItems(0).Tag))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If isUdisFocused Then
            If listUdis.SelectedItems.Count = 1 Then ' single selection mode
                If MessageBox.Show("You are about to delete a group of dives" & vbCr & vbCr & _
                                   "Dive of '" & listUdis.SelectedItems(0).Text & _
                                        "' Would be deleted" & vbCr & "Delete!", "Delete Group?" _
                                        , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The True argument makes the delete recursive, so all dive files inside the
                    ' group go with the directory.
                    IO.Directory.Delete(FilesManager.GetUDISimulationsDirectory() & "\" & _
                                        listUdis.SelectedItems(0).Text, True)
                End If
            Else
                Exit Sub
            End If
        ElseIf isDivesFocused Then
            If listDives.SelectedItems.Count = 1 AndAlso _
               listUdis.SelectedItems.Count = 1 Then ' single selection mode
                If MessageBox.Show("Dive of '" & listDives.SelectedItems(0).Text & _
                                        "' Would be deleted" & vbCr & "Delete!", "Delete Dive?" _
                                        , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The file name comes from the Tag, which holds the raw name, not the date
                    ' text shown, plus the ".pridevio" extension.
                    IO.File.Delete(FilesManager.GetUDISimulationsDirectory() & "\" & _
                                        listUdis.SelectedItems(0).Text & "\" & listDives.SelectedItems(0).Tag & ".pridevio")
                End If
            Else
                Exit Sub
            End If
        End If
        ' Runs even when the user answers No. It clears both lists and their selections, so a
        ' group must be picked again afterwards.
        LoadLogs()
    End Sub

    Private Sub listDives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listDives.Click
        isDivesFocused = True
        isUdisFocused = False
    End Sub
End Class
