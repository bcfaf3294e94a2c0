' Manages named groups of 14 user names and moves them between XML files, the labels on screen and
' the connected device. Saved groups live under a Users folder in the current directory: one index
' file lists the group names, and one file per group holds its 14 entries. While the device is
' connected, an extra first row stands for the names stored on the device. Selecting a row loads
' its names into the 14 labels, Edit changes them through a dialog, and Send writes the labels to
' the device and reads them back. The shared isUDIConnected flag decides whether row 0 is that
' device row, so loading, saving, editing and deleting all branch on it.
Imports DiveSimFilesSystem


Public Class UpdateUsersWindow
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared with upper bound 14, so it has 15 slots, and only indexes 0 to 13 are used. It
    ''' holds the names last read from the device, or the edits made to the device row that have not
    ''' been sent yet.
    ''' </summary>
    Private udiUsers(14) As String

    ''' <summary>
    ''' Acts only on a change of state. On false to true, the list is rebuilt with the device row
    ''' first and the saved groups after it. On true to false, the device row is dropped. While the
    ''' control is hidden, only the flag changes, and VisibleChanged rebuilds the list when it is
    ''' shown again. The flag is assigned last so that both tests see the old value.
    ''' </summary>
    Public Sub SetUDIConnected(ByVal connected As Boolean)
        If Not UDI_Vars.isUDIConnected And connected And Me.Visible Then
            Me.Refresh()
            listGroups.Clear()
            listGroups.Items.Add(backupList.Items(0).Text)
            listGroups.Items(0).Font = backupList.Items(0).Font
            listGroups.Items(0).ForeColor = backupList.Items(0).ForeColor
            LoadGroups()
        End If
        If UDI_Vars.isUDIConnected And Not connected And Me.Visible Then
            listGroups.Items(0).Remove()
        End If
        UDI_Vars.isUDIConnected = connected
    End Sub


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


    ''' <summary>
    ''' LoadGroups appends the saved groups after the rows already in the list. When disconnected,
    ''' the first row is then removed so that no device row is left on top.
    ''' </summary>
    Private Sub UpdateUsersWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadGroups()
        If Not UDI_Vars.isUDIConnected Then listGroups.Items(0).Remove()
    End Sub

    ''' <summary>
    ''' Every time the control is shown while connected, the list is rebuilt from scratch, so rows
    ''' never pile up across shows. When disconnected, row 0 is removed only if its text marks it as
    ''' the device row.
    ''' </summary>
    Private Sub UpdateUsersWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.Refresh()
            If UDI_Vars.isUDIConnected Then
                listGroups.Clear()
                listGroups.Items.Add(backupList.Items(0).Text)
                listGroups.Items(0).Font = backupList.Items(0).Font
                listGroups.Items(0).ForeColor = backupList.Items(0).ForeColor
                LoadGroups()
            Else
                If listGroups.Items.Count > 0 Then
                    If listGroups.Items(0).Text = "Current UDI users list" Then
                        listGroups.Items(0).Remove()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnSendToUDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToUDI.Click
        If Not UDI_Vars.isUDIConnected Then
            If (New UDIConnectedNotice).ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Checked again because any result other than Cancel from the notice does not by itself
        ' mean the flag is now true.
        If Not UDI_Vars.isUDIConnected Then
            MessageBox.Show("UDI is not connected")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Sends whatever the labels show, which is the currently selected group, saved or device.
        If SendGroupToUDI() Then
            MessageBox.Show("The new Users list sent to UDI successfully")
        Else
            MessageBox.Show("Operation Failed")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The row is written to the index at once under the placeholder name. AfterLabelEdit then
    ''' either renames it and writes its file, or removes it if the edit ends empty.
    ''' </summary>
    Private Sub btnNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGroup.Click
        Dim idx As Integer
        idx = listGroups.Items.Add("New Group").Index
        SaveGroups()
        listGroups.Items(idx).BeginEdit()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If listGroups.SelectedItems.Count = 0 Then Exit Sub

        Dim editDlg As New EditUsersDialog()
        ' Saved groups edit the names shown in the labels. The device row (row 0 while connected)
        ' edits udiUsers and its group name is locked.
        If listGroups.SelectedItems(0).Index > 0 Or Not UDI_Vars.isUDIConnected Then
            editDlg.txtGroup.Text = listGroups.SelectedItems(0).Text
            editDlg.txtEntry1.Text = lblEntry1.Text
            editDlg.txtEntry2.Text = lblEntry2.Text
            editDlg.txtEntry3.Text = lblEntry3.Text
            editDlg.txtEntry4.Text = lblEntry4.Text
            editDlg.txtEntry5.Text = lblEntry5.Text
            editDlg.txtEntry6.Text = lblEntry6.Text
            editDlg.txtEntry7.Text = lblEntry7.Text
            editDlg.txtEntry8.Text = lblEntry8.Text
            editDlg.txtEntry9.Text = lblEntry9.Text
            editDlg.txtEntry10.Text = lblEntry10.Text
            editDlg.txtEntry11.Text = lblEntry11.Text
            editDlg.txtEntry12.Text = lblEntry12.Text
            editDlg.txtEntry13.Text = lblEntry13.Text
            editDlg.txtEntry14.Text = lblEntry14.Text
        Else
            editDlg.txtGroup.Text = listGroups.SelectedItems(0).Text
            editDlg.txtGroup.Enabled = False
            editDlg.txtEntry1.Text = udiUsers(0)
            editDlg.txtEntry2.Text = udiUsers(1)
            editDlg.txtEntry3.Text = udiUsers(2)
            editDlg.txtEntry4.Text = udiUsers(3)
            editDlg.txtEntry5.Text = udiUsers(4)
            editDlg.txtEntry6.Text = udiUsers(5)
            editDlg.txtEntry7.Text = udiUsers(6)
            editDlg.txtEntry8.Text = udiUsers(7)
            editDlg.txtEntry9.Text = udiUsers(8)
            editDlg.txtEntry10.Text = udiUsers(9)
            editDlg.txtEntry11.Text = udiUsers(10)
            editDlg.txtEntry12.Text = udiUsers(11)
            editDlg.txtEntry13.Text = udiUsers(12)
            editDlg.txtEntry14.Text = udiUsers(13)
        End If

        If editDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        ' The duplicate check runs only when the name actually changed. It also matches the device
        ' row's name, so a saved group cannot take that name.
        If editDlg.txtGroup.Text <> listGroups.SelectedItems(0).Text AndAlso IsNameExist(editDlg.txtGroup.Text) Then
            MessageBox.Show("'" & editDlg.txtGroup.Text & "' already exist")
            Exit Sub
        End If

        ' Editing the device row only changes udiUsers and the labels. Nothing is sent to the
        ' device until Send is pressed.
        If listGroups.SelectedItems(0).Index = 0 And UDI_Vars.isUDIConnected Then
            udiUsers(0) = editDlg.txtEntry1.Text
            udiUsers(1) = editDlg.txtEntry2.Text
            udiUsers(2) = editDlg.txtEntry3.Text
            udiUsers(3) = editDlg.txtEntry4.Text
            udiUsers(4) = editDlg.txtEntry5.Text
            udiUsers(5) = editDlg.txtEntry6.Text
            udiUsers(6) = editDlg.txtEntry7.Text
            udiUsers(7) = editDlg.txtEntry8.Text
            udiUsers(8) = editDlg.txtEntry9.Text
            udiUsers(9) = editDlg.txtEntry10.Text
            udiUsers(10) = editDlg.txtEntry11.Text
            udiUsers(11) = editDlg.txtEntry12.Text
            udiUsers(12) = editDlg.txtEntry13.Text
            udiUsers(13) = editDlg.txtEntry14.Text
        End If

        listGroups.SelectedItems(0).Text = editDlg.txtGroup.Text
        ' The labels must be updated before SaveGroup below, because SaveGroup reads its 14
        ' entries from them.
        lblEntry1.Text = editDlg.txtEntry1.Text
        lblEntry2.Text = editDlg.txtEntry2.Text
        lblEntry3.Text = editDlg.txtEntry3.Text
        lblEntry4.Text = editDlg.txtEntry4.Text
        lblEntry5.Text = editDlg.txtEntry5.Text
        lblEntry6.Text = editDlg.txtEntry6.Text
        lblEntry7.Text = editDlg.txtEntry7.Text
        lblEntry8.Text = editDlg.txtEntry8.Text
        lblEntry9.Text = editDlg.txtEntry9.Text
        lblEntry10.Text = editDlg.txtEntry10.Text
        lblEntry11.Text = editDlg.txtEntry11.Text
        lblEntry12.Text = editDlg.txtEntry12.Text
        lblEntry13.Text = editDlg.txtEntry13.Text
        lblEntry14.Text = editDlg.txtEntry14.Text
        ' The device row is never written to a file. The group index is written before the group's
        ' own file.
        If listGroups.SelectedItems(0).Index <> 0 Or Not UDI_Vars.isUDIConnected Then
            SaveGroups()
            SaveGroup(editDlg.txtGroup.Text)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If listGroups.SelectedItems.Count = 0 Then Exit Sub
        ' The device row cannot be deleted.
        If listGroups.SelectedItems(0).Index = 0 And UDI_Vars.isUDIConnected Then Exit Sub

        Dim str As String = listGroups.SelectedItems(0).Text
        If MessageBox.Show("Do you want to delete '" & str & "'?", "Delete Group", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Only the index is rewritten. The list row goes away, and the next selection is
            ' forced below.
            listGroups.Items.RemoveAt(listGroups.SelectedItems(0).Index)
            SaveGroups()
            If (listGroups.Items.Count > 0) Then
                listGroups.Items(0).Selected = True
                ' The handler is called directly because setting Selected may not raise the event
                ' when row 0 was already selected; this reloads the labels and the caption.
                listGroups_SelectedIndexChanged(Nothing, Nothing)
            End If

        End If
    End Sub

    Private Sub listGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listGroups.SelectedIndexChanged
        If listGroups.SelectedItems.Count = 0 Then Exit Sub

        LoadGroup(listGroups.SelectedItems(0).Text)
        btnEdit.Visible = True
        ' Delete is hidden for the device row and shown for every saved group.
        btnDelete.Visible = ((listGroups.SelectedItems(0).Index <> 0) Or Not UDI_Vars.isUDIConnected)
        Dim qot As String = """"
        ' For example, selecting a group named Team sets the caption to "Team" users: with the
        ' quotes included.
        lblCaption.Text = qot & listGroups.SelectedItems(0).Text & qot & " users:"
    End Sub

    Private Sub LoadGroups()
        ' Any error, such as a missing index file on first run, jumps to the end and leaves the
        ' rows added so far.
        On Error GoTo L0
        Dim groupsF As UsersGroupsFile
        Dim i As Integer
        ' VB does not treat a backslash as an escape, so each "\\" puts two characters into the
        ' path.
        groupsF = UsersGroupsFile.Read(System.IO.Directory.GetCurrentDirectory & "\\Users\\Users.xml")
        For i = 0 To groupsF.itsGroups.Count - 1
            listGroups.Items.Add(groupsF.itsGroups(i))
        Next i
L0:
    End Sub

    Private Sub SaveGroups()
        Dim groupsF As UsersGroupsFile
        Dim i As Integer
        groupsF = New UsersGroupsFile
        ' When connected, row 0 is skipped so the device row never enters the index. For example,
        ' the rows [device, A, B] write only A and B.
        For i = If(UDI_Vars.isUDIConnected, 1, 0) To listGroups.Items.Count - 1
            groupsF.itsGroups.Add(listGroups.Items(i).Text)
        Next i
        ' The folder is created on first save so that Write has somewhere to put the file.
        If Not System.IO.Directory.Exists(System.IO.Directory.GetCurrentDirectory & "\\Users") Then System.IO.Directory.CreateDirectory(System.IO.Directory.GetCurrentDirectory & "\\Users")
        groupsF.Write(System.IO.Directory.GetCurrentDirectory & "\\Users\\Users.xml")
    End Sub

    Private Sub LoadGroup(ByVal name As String)
        On Error GoTo L0
        Dim groupF As UsersGroupFile
        ' The device row's name triggers a live read from the device rather than a file read.
        If name = "Current UDI users list" Then
            LoadGroupFromUDI()

            lblEntry1.Text = udiUsers(0)
            lblEntry2.Text = udiUsers(1)
            lblEntry3.Text = udiUsers(2)
            lblEntry4.Text = udiUsers(3)
            lblEntry5.Text = udiUsers(4)
            lblEntry6.Text = udiUsers(5)
            lblEntry7.Text = udiUsers(6)
            lblEntry8.Text = udiUsers(7)
            lblEntry9.Text = udiUsers(8)
            lblEntry10.Text = udiUsers(9)
            lblEntry11.Text = udiUsers(10)
            lblEntry12.Text = udiUsers(11)
            lblEntry13.Text = udiUsers(12)
            lblEntry14.Text = udiUsers(13)

        Else
            ' Each group is stored in its own file named after it. For example, a group named Team
            ' is read from Users\\Users_Team.xml.
            groupF = UsersGroupFile.Read(System.IO.Directory.GetCurrentDirectory & "\\Users\\Users_" & name & ".xml")

            lblEntry1.Text = CStr(groupF.itsEntries.GetValue(0))
            lblEntry2.Text = CStr(groupF.itsEntries.GetValue(1))
            lblEntry3.Text = CStr(groupF.itsEntries.GetValue(2))
            lblEntry4.Text = CStr(groupF.itsEntries.GetValue(3))
            lblEntry5.Text = CStr(groupF.itsEntries.GetValue(4))
            lblEntry6.Text = CStr(groupF.itsEntries.GetValue(5))
            lblEntry7.Text = CStr(groupF.itsEntries.GetValue(6))
            lblEntry8.Text = CStr(groupF.itsEntries.GetValue(7))
            lblEntry9.Text = CStr(groupF.itsEntries.GetValue(8))
            lblEntry10.Text = CStr(groupF.itsEntries.GetValue(9))
            lblEntry11.Text = CStr(groupF.itsEntries.GetValue(10))
            lblEntry12.Text = CStr(groupF.itsEntries.GetValue(11))
            lblEntry13.Text = CStr(groupF.itsEntries.GetValue(12))
            lblEntry14.Text = CStr(groupF.itsEntries.GetValue(13))
        End If
' An error, such as the group file not existing yet, lands here with the labels only partly
' updated.
L0:
    End Sub

    ''' <summary>
    ''' Builds a new group file from the 14 labels, not from udiUsers. It returns False when Write
    ''' throws, for example on a name that is not valid in a file name, and AfterLabelEdit uses that
    ''' result to reject the name.
    ''' </summary>
    Private Function SaveGroup(ByVal name As String) As Boolean
        Dim groupF As UsersGroupFile
        groupF = New UsersGroupFile
        groupF.itsEntries.SetValue(lblEntry1.Text, 0)
        groupF.itsEntries.SetValue(lblEntry2.Text, 1)
        groupF.itsEntries.SetValue(lblEntry3.Text, 2)
        groupF.itsEntries.SetValue(lblEntry4.Text, 3)
        groupF.itsEntries.SetValue(lblEntry5.Text, 4)
        groupF.itsEntries.SetValue(lblEntry6.Text, 5)
        groupF.itsEntries.SetValue(lblEntry7.Text, 6)
        groupF.itsEntries.SetValue(lblEntry8.Text, 7)
        groupF.itsEntries.SetValue(lblEntry9.Text, 8)
        groupF.itsEntries.SetValue(lblEntry10.Text, 9)
        groupF.itsEntries.SetValue(lblEntry11.Text, 10)
        groupF.itsEntries.SetValue(lblEntry12.Text, 11)
        groupF.itsEntries.SetValue(lblEntry13.Text, 12)
        groupF.itsEntries.SetValue(lblEntry14.Text, 13)
        Try
            groupF.Write(System.IO.Directory.GetCurrentDirectory & "\\Users\\Users_" & name & ".xml")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub LoadGroupFromUDI()

        Dim index As Integer


        ' Opens the port, sends the header and the table request, and reads a 170-byte reply. The
        ' port is closed before decoding so that a decode error cannot leave it open.
        OpenPort()
        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Table_B_to_PC)
        Dim buffer() As Byte = myFT_Read_Bytes(170)

        ClosePort()
        Try
            For index = 0 To 13
                ' Each name is a fixed 10-byte field starting after 3 leading bytes. Name k covers
                ' bytes 3+10k to 12+10k, so name 13 ends at byte 142. Any padding the device
                ' stored stays part of the string.
                udiUsers(index) = System.Text.Encoding.UTF8.GetString(buffer, 3 + index * 10, 10)
            Next
            lblEntry1.Text = udiUsers(0)
            lblEntry2.Text = udiUsers(1)
            lblEntry3.Text = udiUsers(2)
            lblEntry4.Text = udiUsers(3)
            lblEntry5.Text = udiUsers(4)
            lblEntry6.Text = udiUsers(5)
            lblEntry7.Text = udiUsers(6)
            lblEntry8.Text = udiUsers(7)
            lblEntry9.Text = udiUsers(8)
            lblEntry10.Text = udiUsers(9)
            lblEntry11.Text = udiUsers(10)
            lblEntry12.Text = udiUsers(11)
            lblEntry13.Text = udiUsers(12)
            lblEntry14.Text = udiUsers(13)

        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Sends the header, then command byte 236, then the 14 labels as fixed 10-character fields in
    ''' order. An echo mismatch in SendTextToUDI throws, and the port is closed before returning
    ''' False.
    ''' </summary>
    Private Function SendGroupToUDI() As Boolean
        OpenPort()
        SendChar_FT(HeaderCmd)
        SendChar_FT(236)
        Try
            SendTextToUDI(1, lblEntry1.Text, 10)
            SendTextToUDI(2, lblEntry2.Text, 10)
            SendTextToUDI(3, lblEntry3.Text, 10)
            SendTextToUDI(4, lblEntry4.Text, 10)
            SendTextToUDI(5, lblEntry5.Text, 10)
            SendTextToUDI(6, lblEntry6.Text, 10)
            SendTextToUDI(7, lblEntry7.Text, 10)
            SendTextToUDI(8, lblEntry8.Text, 10)
            SendTextToUDI(9, lblEntry9.Text, 10)
            SendTextToUDI(10, lblEntry10.Text, 10)
            SendTextToUDI(11, lblEntry11.Text, 10)
            SendTextToUDI(12, lblEntry12.Text, 10)
            SendTextToUDI(13, lblEntry13.Text, 10)
            SendTextToUDI(14, lblEntry14.Text, 10)
            ClosePort()
        Catch ex As Exception
            ClosePort()
            Return False
        End Try

        ' After a short pause the table is read back, so udiUsers and the labels show what the
        ' device actually stored.
        System.Threading.Thread.Sleep(500)
        LoadGroupFromUDI()
        Return True
    End Function

    ''' <summary>
    ''' Sends one name character by character and expects the device to echo each one as the first
    ''' character of a 2-character reply. An empty name is replaced by a default such as "User 3".
    ''' Text longer than fixed_len is cut to fixed_len characters.
    ''' </summary>
    Private Sub SendTextToUDI(ByVal idx As Integer, ByVal txt As String, ByVal fixed_len As Integer)
        Dim txt1 As String = txt
        Dim i As Integer
        Dim C As String
        ' idx is used only to build this default name; it is never sent.
        If txt = "" Then txt1 = "User " & idx.ToString
        For i = 1 To Math.Min(txt1.Length, fixed_len)
            C = txt1.Substring(i - 1, 1)
            Send_String(C, 1)
            If Mid(Receive_String(2), 1, 1) <> C Then
                Throw New Exception
            End If
            System.Threading.Thread.Sleep(5)
        Next
        ' The loop reuses i, which is one past the last character sent. For example, "Bob" with
        ' length 10 leaves i at 4, so 7 spaces are padded and the field totals 10 characters. For
        ' text of 10 or more characters, i starts at 11 and no padding is sent.
        For i = i To fixed_len
            C = " "
            WB(Asc(C))
            If Mid(Receive_String(2), 1, 1) <> C Then
                Throw New Exception
            End If
            System.Threading.Thread.Sleep(5)
        Next
    End Sub

    Private Sub listGroups_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles listGroups.BeforeLabelEdit
        ' The device row keeps its name, because LoadGroup recognises that row by its text.
        If listGroups.Items(e.Item).Text = "Current UDI users list" Then
            e.CancelEdit = True
        End If

    End Sub

    ''' <summary>
    ''' At this point the row still shows its old text and e.Label holds the new one. VB compares
    ''' Nothing as equal to "", so a cancelled edit reaches the empty branches below.
    ''' </summary>
    Private Sub listGroups_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles listGroups.AfterLabelEdit
        If listGroups.Items(e.Item).Text = "New Group" Then
            ' An empty or cancelled name on a new row discards the row and rewrites the index
            ' without it.
            If e.Label = "" Then
                listGroups.Items(e.Item).Remove()
                SaveGroups()
                Exit Sub
            End If
            If IsNameExist(e.Label) Then
                MessageBox.Show("'" & e.Label & "' already exist")
                e.CancelEdit = True
                ' Editing restarts so that the user can pick another name straight away.
                listGroups.Items(e.Item).BeginEdit()
                Exit Sub
            End If
            ' The row takes the new name before the file write, so if the write fails, editing
            ' restarts with the rejected name still shown.
            listGroups.Items(e.Item).Text = e.Label
            If Not SaveGroup(e.Label) Then
                MessageBox.Show("'" & e.Label & "' is Illegal name")
                listGroups.Items(e.Item).BeginEdit()
                Exit Sub
            End If
            SaveGroups()
            Exit Sub
        End If
        ' Renaming an existing row writes the current labels to a file under the new name and then
        ' rewrites the index.
        If e.Label <> "" Then
            If IsNameExist(e.Label) Then
                MessageBox.Show("'" & e.Label & "' already exist")
                e.CancelEdit = True
                listGroups.Items(e.Item).BeginEdit()
                Exit Sub
            End If
            listGroups.Items(e.Item).Text = e.Label
            If Not SaveGroup(e.Label) Then
                MessageBox.Show("'" & e.Label & "' is Illegal name")
                listGroups.Items(e.Item).BeginEdit()
                Exit Sub
            End If
            SaveGroups()
        Else
            If e.Label = String.Empty Then
                ' Cancelling keeps the old name when the label was cleared or the edit was
                ' abandoned.
                e.CancelEdit = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the name with every row, including the device row and the row being edited, using
    ''' VB's default string comparison.
    ''' </summary>
    Private Function IsNameExist(ByVal name As String) As Boolean
        Dim i As Integer
        For i = 0 To listGroups.Items.Count - 1
            If name = listGroups.Items(i).Text Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub listGroups_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listGroups.SizeChanged

    End Sub
End Class
