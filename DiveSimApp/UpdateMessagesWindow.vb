' Manages named groups of thirteen short text messages and exchanges a thirteen-message list with
' the UDI device. Group names live in listGroups and are persisted to Messages\Messages.xml under
' the current directory; each group's entries go to its own Messages_<name>.xml. While
' UDI_Vars.isUDIConnected is true, item 0 is a special "Current UDI messages list" entry copied
' from backupList, whose text lives only in udiMessages and is never written to the group files.
' The thirteen lblEntry labels are the shared working copy: LoadGroup fills them, the edit dialog
' changes them, and SaveGroup and SendGroupToUDI read them.
Imports System.Windows.Forms.ListView
Imports System.IO
Imports System.Text
Imports System.Threading
Imports DiveSimFilesSystem

Public Class UpdateMessagesWindow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " UDI Groups Gallery "

    '#bug 83419
    Private udiMessages(13) As String

    ''' <summary>
    ''' Compares the old flag with the new argument to detect a transition, so
    ''' UDI_Vars.isUDIConnected must still hold the previous state here. Connecting while visible
    ''' rebuilds the list with the UDI entry first and saved names after it; disconnecting while
    ''' visible removes item 0, which is assumed to be that entry.
    ''' </summary>
    Public Sub SetUDIConnected(ByVal connected As Boolean)
        If Not UDI_Vars.isUDIConnected And connected And Me.Visible Then 'reconnectig
            Me.Refresh()
            listGroups.Clear()
            listGroups.Items.Add(backupList.Items(0).Text)
            listGroups.Items(0).Font = backupList.Items(0).Font
            listGroups.Items(0).ForeColor = backupList.Items(0).ForeColor
            LoadGroups()
        End If
        If UDI_Vars.isUDIConnected And Not connected And Me.Visible Then 'disconnecting
            listGroups.Items(0).Remove()
        End If

        ' Written last so that both transition checks above see the previous state.
        UDI_Vars.isUDIConnected = connected

    End Sub

    Private Sub UpdateMessagesWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadGroups()
        ' LoadGroups only appends, so saved names follow whatever is already at index 0; when
        ' disconnected that first item is dropped.
        If Not (UDI_Vars.isUDIConnected) Then listGroups.Items(0).Remove()
    End Sub

    Private Sub UpdateMessagesWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Each time the form is shown the list is rebuilt when connected. When disconnected, the
        ' UDI entry is removed only if item 0 still carries its text, so a second show does not
        ' delete a user group.
        If Me.Visible Then
            Me.Refresh()
            If UDI_Vars.isUDIConnected Then
                listGroups.Clear()
                listGroups.Items.Add(backupList.Items(0).Text)
                listGroups.Items(0).Font = backupList.Items(0).Font
                listGroups.Items(0).ForeColor = backupList.Items(0).ForeColor
                LoadGroups()
            ElseIf listGroups.Items.Count > 0 AndAlso listGroups.Items(0).Text = "Current UDI messages list" Then
                listGroups.Items(0).Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A cancelled notice aborts. Otherwise the flag is checked again, because the dialog closing
    ''' without Cancel does not by itself mean the device is connected.
    ''' </summary>
    Private Sub btnSendToUDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToUDI.Click
        If Not UDI_Vars.isUDIConnected Then
            If New UDIConnectedNotice().ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        If Not UDI_Vars.isUDIConnected Then
            MessageBox.Show("UDI is not connected")
            Exit Sub
        End If


        ' The send blocks the UI thread through per-character echo waits and a 500 ms pause, hence
        ' the wait cursor.
        Cursor = Cursors.WaitCursor

        If SendGroupToUDI() Then
            MessageBox.Show("The new Messages list sent to UDI successfully")
        Else
            MessageBox.Show("Operation Failed")
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The placeholder name "New Group" is what AfterLabelEdit looks for to finish or discard a
    ''' newly added group.
    ''' </summary>
    Private Sub btnNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGroup.Click
        Dim index As Int32 = listGroups.Items.Add("New Group").Index
        SaveGroups()
        listGroups.Items(index).BeginEdit()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If listGroups.SelectedItems.Count = 0 Then Exit Sub
        Dim editDlg As New EditMessagesDialog
        ' Index 0 is the UDI entry while connected: its messages come from udiMessages and its name
        ' is locked.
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
        Else
            editDlg.txtGroup.Text = listGroups.SelectedItems(0).Text
            editDlg.txtGroup.Enabled = False
            editDlg.txtEntry1.Text = udiMessages(0)
            editDlg.txtEntry2.Text = udiMessages(1)
            editDlg.txtEntry3.Text = udiMessages(2)
            editDlg.txtEntry4.Text = udiMessages(3)
            editDlg.txtEntry5.Text = udiMessages(4)
            editDlg.txtEntry6.Text = udiMessages(5)
            editDlg.txtEntry7.Text = udiMessages(6)
            editDlg.txtEntry8.Text = udiMessages(7)
            editDlg.txtEntry9.Text = udiMessages(8)
            editDlg.txtEntry10.Text = udiMessages(9)
            editDlg.txtEntry11.Text = udiMessages(10)
            editDlg.txtEntry12.Text = udiMessages(11)
            editDlg.txtEntry13.Text = udiMessages(12)
        End If
        ' Any result other than Cancel applies the edit.
        If editDlg.ShowDialog() <> DialogResult.Cancel Then
            ' The duplicate check runs only when the name changed, so keeping the current name
            ' does not collide with the item itself.
            If editDlg.txtGroup.Text <> listGroups.SelectedItems(0).Text AndAlso IsNameExist(editDlg.txtGroup.Text) Then
                MessageBox.Show("'" + editDlg.txtGroup.Text + "' already exist")
                Exit Sub
            End If
            ' Edits to the UDI entry only update udiMessages and the labels; they reach the device
            ' only when Send is pressed.
            If listGroups.SelectedItems(0).Index = 0 And UDI_Vars.isUDIConnected Then
                udiMessages(0) = editDlg.txtEntry1.Text
                udiMessages(1) = editDlg.txtEntry2.Text
                udiMessages(2) = editDlg.txtEntry3.Text
                udiMessages(3) = editDlg.txtEntry4.Text
                udiMessages(4) = editDlg.txtEntry5.Text
                udiMessages(5) = editDlg.txtEntry6.Text
                udiMessages(6) = editDlg.txtEntry7.Text
                udiMessages(7) = editDlg.txtEntry8.Text
                udiMessages(8) = editDlg.txtEntry9.Text
                udiMessages(9) = editDlg.txtEntry10.Text
                udiMessages(10) = editDlg.txtEntry11.Text
                udiMessages(11) = editDlg.txtEntry12.Text
                udiMessages(12) = editDlg.txtEntry13.Text
            End If
            listGroups.SelectedItems(0).Text = editDlg.txtGroup.Text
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
            ' The names list is rewritten and the entries are saved from the labels under the
            ' possibly new name.
            If listGroups.SelectedItems(0).Index <> 0 Or Not UDI_Vars.isUDIConnected Then
                SaveGroups()
                SaveGroup(editDlg.txtGroup.Text)
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If listGroups.SelectedItems.Count = 0 Then Exit Sub
        ' The UDI entry cannot be deleted while connected.
        If listGroups.SelectedItems(0).Index = 0 And UDI_Vars.isUDIConnected Then Exit Sub
        If MessageBox.Show("Do you want to delete '" + listGroups.SelectedItems(0).Text + "'?", "Delete Group", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        listGroups.Items.RemoveAt(listGroups.SelectedItems(0).Index)
        SaveGroups()
        If listGroups.Items.Count > 0 Then
            ' The handler is called directly so the labels and caption follow the new selection.
            listGroups.Items(0).Selected = True
            listGroups_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub listGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listGroups.SelectedIndexChanged
        If listGroups.SelectedItems.Count = 0 Then Exit Sub
        LoadGroup(listGroups.SelectedItems(0).Text)
        btnEdit.Visible = True
        ' The Delete button is hidden only for the UDI entry while connected.
        btnDelete.Visible = (listGroups.SelectedItems(0).Index <> 0 Or Not UDI_Vars.isUDIConnected)
        Dim c As String = Chr(34)
        ' Chr(34) is a double quote, so a group named Dive gives the caption "Dive" messages:.
        lblCaption.Text = c + listGroups.SelectedItems(0).Text + c + " messages:"
    End Sub

    Private Sub LoadGroups()
        ' Any failure, such as a missing Messages.xml before the first save, silently leaves the
        ' list as it is.
        On Error GoTo works
        Dim i As Integer
        Dim groups As UsersGroupsFile = UsersGroupsFile.Read(Directory.GetCurrentDirectory + "\\Messages\\Messages.xml")
        For i = 0 To groups.itsGroups.Count - 1
            'bug #82700
            listGroups.Items.Add(groups.itsGroups(i))
        Next
works:
    End Sub

    Private Sub SaveGroups()
        Dim xml As New UsersGroupsFile
        Dim i As Integer
        ' Starts at 1 when connected so the UDI entry is not stored as a group name; for example,
        ' items [UDI, A, B] write only A and B.
        For i = If(UDI_Vars.isUDIConnected, 1, 0) To listGroups.Items.Count - 1
            xml.itsGroups.Add(listGroups.Items(i).Text)
        Next
        ' Creates the Messages folder on the first save.
        If Not Directory.Exists(Directory.GetCurrentDirectory + "\\Messages") Then
            Directory.CreateDirectory(Directory.GetCurrentDirectory + "\\Messages")
        End If
        xml.Write(Directory.GetCurrentDirectory + "\\Messages\\Messages.xml")
    End Sub

    Private Sub LoadGroup(ByVal name As String)
        ' On any error the labels are left partly updated. For example, if reading entry 6 fails,
        ' labels 1–5 show the new group and 6–13 keep the previous one.
        On Error GoTo works
        'bug #83419
        If name = "Current UDI messages list" Then
            ' The UDI entry is recognised by its text and is read live from the device instead of
            ' from a file.
            LoadGroupFromUDI()
            lblEntry1.Text = udiMessages(0)
            lblEntry2.Text = udiMessages(1)
            lblEntry3.Text = udiMessages(2)
            lblEntry4.Text = udiMessages(3)
            lblEntry5.Text = udiMessages(4)
            lblEntry6.Text = udiMessages(5)
            lblEntry7.Text = udiMessages(6)
            lblEntry8.Text = udiMessages(7)
            lblEntry9.Text = udiMessages(8)
            lblEntry10.Text = udiMessages(9)
            lblEntry11.Text = udiMessages(10)
            lblEntry12.Text = udiMessages(11)
            lblEntry13.Text = udiMessages(12)
        Else
            Dim group As UsersGroupFile = UsersGroupFile.Read(Directory.GetCurrentDirectory + "\\Messages\\Messages_" + name + ".xml")
            lblEntry1.Text = group.itsEntries.GetValue(0)
            lblEntry2.Text = group.itsEntries.GetValue(1)
            lblEntry3.Text = group.itsEntries.GetValue(2)
            lblEntry4.Text = group.itsEntries.GetValue(3)
            lblEntry5.Text = group.itsEntries.GetValue(4)
            lblEntry6.Text = group.itsEntries.GetValue(5)
            lblEntry7.Text = group.itsEntries.GetValue(6)
            lblEntry8.Text = group.itsEntries.GetValue(7)
            lblEntry9.Text = group.itsEntries.GetValue(8)
            lblEntry10.Text = group.itsEntries.GetValue(9)
            lblEntry11.Text = group.itsEntries.GetValue(10)
            lblEntry12.Text = group.itsEntries.GetValue(11)
            lblEntry13.Text = group.itsEntries.GetValue(12)
        End If
works:
    End Sub

    ''' <summary>
    ''' The entries come from the labels, not from the dialog. False is returned only when Write
    ''' throws, which AfterLabelEdit reports as an illegal name.
    ''' </summary>
    Private Function SaveGroup(ByVal name As String) As Boolean
        Dim xml As New UsersGroupFile
        xml.itsEntries.SetValue(lblEntry1.Text, 0)
        xml.itsEntries.SetValue(lblEntry2.Text, 1)
        xml.itsEntries.SetValue(lblEntry3.Text, 2)
        xml.itsEntries.SetValue(lblEntry4.Text, 3)
        xml.itsEntries.SetValue(lblEntry5.Text, 4)
        xml.itsEntries.SetValue(lblEntry6.Text, 5)
        xml.itsEntries.SetValue(lblEntry7.Text, 6)
        xml.itsEntries.SetValue(lblEntry8.Text, 7)
        xml.itsEntries.SetValue(lblEntry9.Text, 8)
        xml.itsEntries.SetValue(lblEntry10.Text, 9)
        xml.itsEntries.SetValue(lblEntry11.Text, 10)
        xml.itsEntries.SetValue(lblEntry12.Text, 11)
        xml.itsEntries.SetValue(lblEntry13.Text, 12)
        Try
            xml.Write(Directory.GetCurrentDirectory + "\\Messages\\Messages_" + name + ".xml")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub LoadGroupFromUDI()
        'bug #83419
        Dim i As Integer
        Dim bytes(), temp() As Byte
        ' VB array bounds are inclusive, so this buffer holds 311 bytes.
        Dim msg As Byte() = New Byte(310) {}

        ' The port is opened once around both half-table requests and closed before the reply
        ' bytes are processed.
        OpenPort()

        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Table_A_to_PC_first_half_cmd)
        bytes = myFT_Read_Bytes(203)

        SendChar_FT(HeaderCmd)
        myFT_Write_Byte(Table_A_to_PC_second_half_cmd)
        temp = myFT_Read_Bytes(101)

        ClosePort()

        Try

            ' With a 203-byte first reply, the first 2 bytes are skipped and bytes(2)…bytes(201)
            ' land in msg(0)…msg(199).
            For i = 0 To bytes.Length - 4
                msg(i) = bytes(2 + i)
            Next
            For i = 0 To temp.Length - 1
                ' The second half is placed at offset bytes.Length - 4, which is 199 for a
                ' 203-byte first reply, so its 101 bytes fill msg(199)…msg(299).
                msg(i + bytes.Length - 4) = temp(i)
            Next
            For i = 0 To 12
                ' Each message is a fixed 20-byte slice, so the 13 slices cover msg(0)…msg(259)
                ' and keep any trailing padding.
                udiMessages(i) = Encoding.UTF8.GetString(msg, i * 20, 20)
            Next

            lblEntry1.Text = udiMessages(0)
            lblEntry2.Text = udiMessages(1)
            lblEntry3.Text = udiMessages(2)
            lblEntry4.Text = udiMessages(3)
            lblEntry5.Text = udiMessages(4)
            lblEntry6.Text = udiMessages(5)
            lblEntry7.Text = udiMessages(6)
            lblEntry8.Text = udiMessages(7)
            lblEntry9.Text = udiMessages(8)
            lblEntry10.Text = udiMessages(9)
            lblEntry11.Text = udiMessages(10)
            lblEntry12.Text = udiMessages(11)
            lblEntry13.Text = udiMessages(12)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The protocol is the header, the &amp;HEE command, then thirteen fields of exactly 20
    ''' characters, each character echoed back by the device. False is returned only when a send or
    ''' echo fails inside the Try. The port is closed on both paths.
    ''' </summary>
    Private Function SendGroupToUDI() As Boolean
        OpenPort()
        SendChar_FT(HeaderCmd)
        SendChar_FT(&HEE)

        Try
            SendTextToUDI(lblEntry1.Text, 20)
            SendTextToUDI(lblEntry2.Text, 20)
            SendTextToUDI(lblEntry3.Text, 20)
            SendTextToUDI(lblEntry4.Text, 20)
            SendTextToUDI(lblEntry5.Text, 20)
            SendTextToUDI(lblEntry6.Text, 20)
            SendTextToUDI(lblEntry7.Text, 20)
            SendTextToUDI(lblEntry8.Text, 20)
            SendTextToUDI(lblEntry9.Text, 20)
            SendTextToUDI(lblEntry10.Text, 20)
            SendTextToUDI(lblEntry11.Text, 20)
            SendTextToUDI(lblEntry12.Text, 20)
            SendTextToUDI(lblEntry13.Text, 20)
            ClosePort()
        Catch ex As Exception
            ClosePort()
            Return False
        End Try

        ' After a pause the list is read back, so the labels show what the device actually stored,
        ' space-padded. True is returned even if this read-back fails, because LoadGroupFromUDI
        ' swallows its errors.
        Thread.Sleep(500)

        'bug #83419
        LoadGroupFromUDI()

        Return True
    End Function

    ''' <summary>
    ''' Sends txt one character at a time, truncated or space-padded to fixed_len. Each character
    ''' must come back as the first character of a two-character reply, otherwise an exception is
    ''' thrown and SendGroupToUDI turns it into False.
    ''' </summary>
    Private Sub SendTextToUDI(ByVal txt As String, ByVal fixed_len As Integer)
        Dim str As String
        Dim i As Integer
        ' For "AB" with length 20 this sends A and B and leaves i at 3. Text of 20 or more
        ' characters leaves i at 21, so no padding follows. Empty text leaves i at 1.
        For i = 1 To Math.Min(txt.Length, fixed_len)
            str = txt.Substring(i - 1, 1)
            Send_String(str, 1)
            If Mid(Receive_String(2), 1, 1) <> str Then
                Throw New Exception
            End If
            Thread.Sleep(5)
        Next

        ' Reuses the counter left one past the end by the loop above: from 3 to 20 gives 18 spaces
        ' for "AB", 20 characters in total.
        For i = i To fixed_len
            str = " "
            WB(AscW(" "))
            If Mid(Receive_String(2), 1, 1) <> str Then
                Throw New Exception
            End If
            Thread.Sleep(5)
        Next
    End Sub

    Private Sub listGroups_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles listGroups.BeforeLabelEdit
        ' The UDI entry's name cannot be edited in place.
        If listGroups.Items(e.Item).Text = "Current UDI messages list" Then
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' e.Label is Nothing when the edit is cancelled or unchanged, and VB's = treats Nothing as
    ''' equal to "". So a placeholder left untouched is removed, and an existing name is kept.
    ''' </summary>
    Private Sub listGroups_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles listGroups.AfterLabelEdit
        ' Item text still holds the old name during this event, so it identifies the placeholder.
        If listGroups.Items(e.Item).Text = "New Group" Then
            If e.Label = "" Then
                listGroups.Items(e.Item).Remove()
                SaveGroups()
            ElseIf IsNameExist(e.Label) Then
                MessageBox.Show("'" + e.Label + "' already exist")
                e.CancelEdit = True
                ' Restarts editing so another name can be chosen; the placeholder stays in the
                ' list meanwhile.
                listGroups.Items(e.Item).BeginEdit()
            Else
                ' The text is set before saving, so if the entry file cannot be written the item
                ' keeps the new name while editing restarts.
                listGroups.Items(e.Item).Text = e.Label
                If Not SaveGroup(e.Label) Then
                    MessageBox.Show("'" + e.Label + "' is Illegal name")
                    listGroups.Items(e.Item).BeginEdit()
                Else
                    ' The names list is rewritten only after the group's entry file was written.
                    SaveGroups()
                End If
            End If
        ElseIf e.Label <> "" Then
            ' Renaming an existing group writes the current label contents under the new name.
            If IsNameExist(e.Label) Then
                MessageBox.Show("'" + e.Label + "' already exist")
                e.CancelEdit = True
                listGroups.Items(e.Item).BeginEdit()
            Else
                listGroups.Items(e.Item).Text = e.Label
                If Not SaveGroup(e.Label) Then
                    MessageBox.Show("'" + e.Label + "' is Illegal name")
                    listGroups.Items(e.Item).BeginEdit()
                Else
                    SaveGroups()
                End If
            End If
        ElseIf e.Label = String.Empty Then
            ' An empty or cancelled label keeps the old name.
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Compares against every item, the UDI entry included, so its name cannot be given to a group.
    ''' </summary>
    Private Function IsNameExist(ByVal name As String) As Boolean
        Dim i As Int32
        For i = 0 To listGroups.Items.Count - 1
            If name = listGroups.Items(i).Text Then Return True
        Next
        Return False
    End Function

#End Region

End Class
