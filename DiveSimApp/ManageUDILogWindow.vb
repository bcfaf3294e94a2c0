' A form that lists the dive logs held on a UDI, copies the checked ones into the PC's UDI log
' folder, and can erase the UDI's memory. Showing the form or pressing Refresh resets a temp
' database folder under the current directory, then reads the UDI header block to rebuild the
' list. Each row after row 0 maps to a slot number kept in UDI_Vars.Dive_Index_Array. The download
' button turns that slot into a page and offset, reads the dive, saves it to the temp database and
' copies the file out. Hiding the form deletes the temp folder.
Imports System.Threading
Imports DiveSimFilesSystem

Public Class ManageUDILogWindow

    Public itsDisplayer As IDiveDisplayer

    Private dest_directory As String
    Private udiSn As String

    Private Sub ManageUDILogWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Row 0 is the select-all row; it starts unchecked.
        listLogs.Items(0).Checked = False
    End Sub

    Private Sub listLogs_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles listLogs.ItemCheck
        ' ItemCheck fires before the box changes, so e.NewValue, not Checked, gives row 0's new
        ' state to copy to every other row.
        If (e.Index = 0) Then
            For idx As Integer = 1 To listLogs.Items.Count - 1
                listLogs.Items(idx).Checked = e.NewValue
            Next
        End If
    End Sub

    Private Sub btnGetFromUDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetFromUDI.Click
        Cursor = Cursors.WaitCursor
        ' Row 0 is not a dive, so there is only something to download when more than one row
        ' exists.
        If listLogs.Items.Count > 1 Then
            Dim dive_index As Integer
            Dim dive_pages As Integer
            Dim src As String
            Dim dest As String

            For idx As Integer = 1 To listLogs.Items.Count - 1
                If listLogs.Items(idx).Checked Then
                    Try
                        dive_pages = 1
                        ' Row idx matches array entry idx - 1 because GetUDILog adds rows in the
                        ' same order, right after row 0.
                        dive_index = UDI_Vars.Dive_Index_Array(idx - 1)
                        ' The device stores 25 dives per page. Slot 57 becomes page 3, offset 7
                        ' (57 to 32 to 7); slot 24 stays page 1, offset 24.
                        Do While dive_index > 24
                            dive_index = dive_index - 25
                            dive_pages = dive_pages + 1
                        Loop

                        RGBM_PRIDEVIO.ReadLastDive_Val(dive_pages, dive_index)    ' read the log from UDI

                        ' The serial number read in GetUDILog names the per-device folder.
                        dest_directory = PRIDEVIO_Database.dbPath + "\\" + UDI_Vars.Log_SN_str

                        'create the folder for the current dive
                        IO.Directory.CreateDirectory(dest_directory.Replace(IO.Directory.GetCurrentDirectory + "\temp", FilesManager.GetUDILogsDirectory))
                        PRIDEVIO_Database.Save_Dive()
                        ' The source name is serial, underscore, then day, month, year, hour and
                        ' minute each through Set2Digits, then the dive number between
                        ' underscores. It must match the file Save_Dive wrote into the temp
                        ' database.
                        src = PRIDEVIO_Database.dbPath + "\" + UDI_Vars.Log_SN_str + "\" + UDI_Vars.Log_SN_str + "_" + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Date) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Month) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Year) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_hour) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Minute) + "_" & UDI_Vars.Log_Dive_number & "_.pridevio"
                        dest = FilesManager.GetUDILogsDirectory + "\" + UDI_Vars.Log_SN_str + "\" + UDI_Vars.Log_SN_str + "_" + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Date) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Month) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Year) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_hour) + PRIDEVIO_Database.Set2Digits(UDI_Vars.Log_Minute) + "_" & UDI_Vars.Log_Dive_number & "_.pridevio"
                        ' File.Copy does not overwrite, so a dive already in the logs folder
                        ' throws. The empty Catch then skips that dive, and the loop goes on to
                        ' the next checked row.
                        IO.File.Copy(src, dest)

                    Catch ex As Exception
                    End Try
                End If
            Next
        End If

        Cursor = Cursors.Default
        ' update display with options
        itsDisplayer.OnDatabaseUDILog()
    End Sub
    Private Sub GetUDILog()
        Dim LogDateStr As String
        Dim prev_index As Byte
        Dim header_log() As Byte
        Dim log_header_Val(8) As Byte

        Try

            ' The header block is read before the port is opened for the serial number.
            header_log = RGBM_PRIDEVIO.ReadHeaderLog()  ' read header of UDI
            UsbPort.OpenPort()
            UDI_Vars.Log_SN_str = UsbPort.Read_SN()
            UsbPort.ClosePort()

            prev_index = 0
            Dim i As Integer = 0
            ' The header has 100 slots of 8 bytes; slot i starts at byte 8 * i, so slot 3 covers
            ' bytes 24 to 31.
            While (i < 100)

                ' A first byte of 255 marks an empty slot; empty slots get no row and no array
                ' entry, so rows stay packed.
                If 255 <> (header_log(8 * i)) Then
                    UDI_Vars.Dive_Index_Array(prev_index) = i    ' store dive index in the array according to the corresponding dive index in the UDI
                    prev_index = prev_index + 1

                    log_header_Val(0) = header_log(8 * i + 0)
                    log_header_Val(1) = header_log(8 * i + 1)
                    log_header_Val(2) = header_log(8 * i + 2)
                    log_header_Val(3) = header_log(8 * i + 3)
                    log_header_Val(4) = header_log(8 * i + 4)
                    log_header_Val(5) = header_log(8 * i + 5)
                    log_header_Val(6) = header_log(8 * i + 6)
                    log_header_Val(7) = header_log(8 * i + 7)

                    LogDateStr = PRIDEVIO_Database.CreateDiveNameFromNewHeader(log_header_Val)
                    listLogs.Items.Add(LogDateStr)
                    ' Byte 1 of the slot is kept on the row's Tag.
                    listLogs.Items.Item(listLogs.Items.Count - 1).Tag = header_log(8 * i + 1)
                End If
                i = i + 1
            End While
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FillList()
        Dim s() As String

        s = IO.Directory.GetDirectories(PRIDEVIO_Database.dbPath)
        If s.Length = 1 Then

            IO.Directory.GetFiles(s(0))

            ' When the database folder has exactly one subfolder, that subfolder becomes the
            ' destination directory.
            dest_directory = s(0)
        End If
    End Sub
    Public Sub SetUDISN(ByVal udi_sn As String)
        udiSn = udi_sn
        ' Spaces are stripped from the serial number as given.
        udiSn = udiSn.Replace(" ", "")
    End Sub

    Private Function IsDiveAlreadyOnPC(ByVal dir As String, ByVal fname As String) As Boolean
        Try
            ' fname is used as a search pattern, so any match counts; a missing folder or other
            ' error gives False.
            If IO.Directory.GetFiles(dir, fname).Length > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ManageUDILogWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If (Visible = False) Then
                ' On hide the temp database is removed; a failed delete is ignored.
                PRIDEVIO_Database.dbPath = IO.Directory.GetCurrentDirectory + "\temp"
                Try
                    IO.Directory.Delete(PRIDEVIO_Database.dbPath, True)
                Catch ex As Exception
                End Try
            Else
                ' display wait message
                Dim msg As UDIDivesDownloadedMsg = New UDIDivesDownloadedMsg
                msg.Show()
                Cursor = Cursors.WaitCursor
                msg.Refresh()
                Refresh()

                PRIDEVIO_Database.dbPath = IO.Directory.GetCurrentDirectory + "\temp"
                IO.Directory.CreateDirectory(PRIDEVIO_Database.dbPath)
                PRIDEVIO_Database.dbIndexFName = IO.Directory.GetCurrentDirectory + "\temp\index.pridevio"
                ' Create returns an open stream; closing it at once leaves an empty index file
                ' that later calls can open.
                IO.File.Create(PRIDEVIO_Database.dbIndexFName).Close()

                ' Every row but row 0 is removed before reloading, so row positions line up again
                ' with Dive_Index_Array.
                While (listLogs.Items.Count > 1)
                    listLogs.Items.RemoveAt(1)
                End While

                GetUDILog()

                msg.Hide()

                Cursor = Cursors.Default
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnEraseUDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseUDI.Click
        Dim result As MsgBoxResult

        result = MessageBox.Show("This operation would erase UDI. Would you like to proceed?", "Erase UDI", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            Cursor = Cursors.WaitCursor
            PRIDEVIO_Database.Erase_External_Flash_cmd()
            ' The UI thread is blocked for 15 seconds after the erase command before the list is
            ' cleared.
            Thread.Sleep(15000)
            While (listLogs.Items.Count > 1)
                listLogs.Items.RemoveAt(1)
            End While
            Cursor = Cursors.Default

            MessageBox.Show("UDI has been erased successfully")
        End If
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The same steps as showing the form, except the old temp folder is deleted first, so
        ' earlier downloaded files are discarded.
        PRIDEVIO_Database.dbPath = IO.Directory.GetCurrentDirectory + "\temp"
        Try
            IO.Directory.Delete(PRIDEVIO_Database.dbPath, True)
        Catch ex As Exception
        End Try

        ' display wait message
        Dim msg As UDIDivesDownloadedMsg = New UDIDivesDownloadedMsg
        msg.Show()
        Cursor = Cursors.WaitCursor
        msg.Refresh()
        Refresh()

        PRIDEVIO_Database.dbPath = IO.Directory.GetCurrentDirectory + "\temp"
        IO.Directory.CreateDirectory(PRIDEVIO_Database.dbPath)
        PRIDEVIO_Database.dbIndexFName = IO.Directory.GetCurrentDirectory + "\temp\index.pridevio"
        IO.File.Create(PRIDEVIO_Database.dbIndexFName).Close()

        While (listLogs.Items.Count > 1)
            listLogs.Items.RemoveAt(1)
        End While

        GetUDILog()

        msg.Hide()

        Cursor = Cursors.Default
    End Sub

End Class
