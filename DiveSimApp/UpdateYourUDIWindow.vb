''' <summary>
''' Runs two child windows, itsUpdateUsersWindow and itsUpdateMessagesWindow, as tabs driven by two
''' image buttons. On load and on a users-button click, the users window is placed at (24, 80) and
''' shown while the messages window is hidden. A messages-button click does the mirror image of
''' this. Each switch sets both button images from their own image lists, index 1 for the button
''' whose window is shown and index 0 for the other, so each list needs at least two images. Load
''' repeats the users steps, so the users view opens first, and both windows share one location
''' whichever is picked.
''' </summary>
Public Class UpdateYourUDIWindow

#Region "Init & Dispose..."
    Private Sub UpdateYourUDIWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnYourUDIUsers.Image = imagesYourUDIUsersBtn.Images(1)
        btnYourUDIMessages.Image = imagesYourUDIMessagesBtn.Images(0)

        itsUpdateUsersWindow.Location = New System.Drawing.Point(24, 80)
        itsUpdateUsersWindow.Show()

        itsUpdateMessagesWindow.Hide()
    End Sub

#End Region

#Region "Selection..."


    Private Sub btnYourUDIUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYourUDIUsers.Click
        btnYourUDIUsers.Image = imagesYourUDIUsersBtn.Images(1)
        btnYourUDIMessages.Image = imagesYourUDIMessagesBtn.Images(0)
        itsUpdateUsersWindow.Location = New System.Drawing.Point(24, 80)
        itsUpdateUsersWindow.Show()
        itsUpdateMessagesWindow.Hide()


    End Sub

    Private Sub btnYourUDIMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYourUDIMessages.Click
        btnYourUDIUsers.Image = imagesYourUDIUsersBtn.Images(0)
        btnYourUDIMessages.Image = imagesYourUDIMessagesBtn.Images(1)

        itsUpdateMessagesWindow.Location = New System.Drawing.Point(24, 80)
        itsUpdateMessagesWindow.Show()
        itsUpdateUsersWindow.Hide()
    End Sub
#End Region

#Region "Select User Group..."

    Private Sub btnNewGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listGroups_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs)

    End Sub

    Private Sub listGroups_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs)

    End Sub
#End Region
End Class
