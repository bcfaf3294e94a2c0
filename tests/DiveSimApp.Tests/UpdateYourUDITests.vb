''' <summary>
''' Tests the user and message groups of the UDI update windows. The first test round-trips a
''' group-list file and a group file on disk. The others name new groups through label edits, send a
''' group to a plugged-in UDI, and edit groups with the UDI unplugged. Every test starts in a fresh
''' folder from Harness. Private handlers are driven by name through Harness.Raise and
''' Harness.CallOn, and dialogs are answered ahead of time through Harness.AnswerDialogs.
''' </summary>
Public Class UpdateYourUDITests

    <Fact>
    Public Sub GroupFilesAreWrittenAndReadBack()
        Dim folder As String = Harness.EnterNewFolder()
        Dim groups As New UsersGroupsFile
        groups.itsGroups.AddRange({"Club", "Course"})
        groups.Write(Path.Combine(folder, "Users.xml"))
        Assert.Equal({"Club", "Course"}, UsersGroupsFile.Read(Path.Combine(folder, "Users.xml")).itsGroups)

        Dim group As New UsersGroupFile
        group.itsEntries.SetValue("Anna", 0)
        ' Slot 12 gets an empty string while slot 13 stays unset, so the read-back can tell an
        ' empty entry from Nothing across all 14 slots.
        group.itsEntries.SetValue("", 12)
        group.Write(Path.Combine(folder, "Users_Club.xml"))
        Dim back As UsersGroupFile = UsersGroupFile.Read(Path.Combine(folder, "Users_Club.xml"))
        Assert.Equal(14, back.itsEntries.Length)
        Assert.Equal("Anna", back.itsEntries.GetValue(0))
        Assert.Equal("", back.itsEntries.GetValue(12))
        Assert.Null(back.itsEntries.GetValue(13))
    End Sub

    <Fact>
    Public Sub ANewGroupIsNamedInPlaceAndAGroupSentToTheUDIIsWhatItThenHolds()
        Harness.EnterNewFolder()
        Harness.PlugInUDI()
        Using main As New itsDiveSimMainWindow
            main.Show()
            Harness.Raise(main, "btnUpdateYourUDI_Click")
            Dim users As UpdateUsersWindow = main.itsUpdateYourUDIWindow.itsUpdateUsersWindow
            ' With the UDI plugged in, item 0 is the current UDI list, so a new group is the last
            ' item and is found at Count - 1.
            Assert.Equal("Current UDI users list", users.listGroups.Items(0).Text)

            Harness.Raise(users, "btnNewGroup_Click")
            Dim index As Integer = users.listGroups.Items.Count - 1
            ' A LabelEditEventArgs is built by hand to stand for the user finishing the in-place
            ' rename, which should write Users.xml and create Users_Club.xml under the Users
            ' subfolder.
            Harness.CallOn(users, "listGroups_AfterLabelEdit", users.listGroups, New LabelEditEventArgs(index, "Club"))
            Assert.Equal("Club", users.listGroups.Items(index).Text)
            Assert.Equal({"Club"}, UsersGroupsFile.Read(Path.Combine("Users", "Users.xml")).itsGroups)
            Assert.True(File.Exists(Path.Combine("Users", "Users_Club.xml")))

            users.lblEntry1.Text = "Anna"
            users.lblEntry2.Text = ""
            users.lblEntry3.Text = "Bartholomew"
            ' The handler's Boolean result must be True, and the labels are then refilled from the
            ' UDI.
            Assert.True(Harness.CallOn(users, "SendGroupToUDI"))
            ' Read back from the UDI: names padded to 10, an empty one named after its slot.
            Assert.Equal("Anna      ", users.lblEntry1.Text)
            ' The empty second entry comes back named after its slot. The eleven-letter name in
            ' slot 3 is cut to ten characters.
            Assert.Equal("User 2    ", users.lblEntry2.Text)
            Assert.Equal("Bartholome", users.lblEntry3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithTheUDIUnpluggedTheFirstUsersGroupEditsAsAGroupAndATakenNameIsRefused()
        Harness.EnterNewFolder()
        Harness.UnplugUDI()
        Using main As New itsDiveSimMainWindow
            main.Show()
            Harness.Raise(main, "btnUpdateYourUDI_Click")
            Dim users As UpdateUsersWindow = main.itsUpdateYourUDIWindow.itsUpdateUsersWindow
            For Each name As String In {"Club", "Course"}
                Harness.Raise(users, "btnNewGroup_Click")
                Harness.CallOn(users, "listGroups_AfterLabelEdit", users.listGroups, New LabelEditEventArgs(users.listGroups.Items.Count - 1, name))
            Next
            ' With no UDI item in the list, index 0 is the first created group, "Club", as the
            ' later assertion also checks.
            users.listGroups.Items(0).Selected = True

            Harness.AnswerDialogs(Sub(f) CType(f, EditUsersDialog).txtEntry1.Text = "Anna")
            Harness.Raise(users, "btnEdit_Click")
            Assert.Equal("Anna", UsersGroupFile.Read(Path.Combine("Users", "Users_Club.xml")).itsEntries.GetValue(0))

            ' This edit moves the group to "Course", a name already taken. The second answer
            ' dismisses the refusal dialog unchanged, so the list and the Course file must stay as
            ' they were.
            Harness.AnswerDialogs(Sub(f) CType(f, EditUsersDialog).txtGroup.Text = "Course", Sub(f) Return)
            Harness.Raise(users, "btnEdit_Click")
            Assert.Equal("Club", users.listGroups.Items(0).Text)
            Assert.NotEqual("Anna", UsersGroupFile.Read(Path.Combine("Users", "Users_Course.xml")).itsEntries.GetValue(0))

            ' Renaming item 1 ("Course") to "Club" clashes with item 0, so after a dialog the
            ' handler must set CancelEdit.
            Dim rename As New LabelEditEventArgs(1, "Club")
            Harness.AnswerDialogs(Sub(f) Return)
            Harness.CallOn(users, "listGroups_AfterLabelEdit", users.listGroups, rename)
            Assert.True(rename.CancelEdit)
        End Using
    End Sub

    <Fact>
    Public Sub WithTheUDIUnpluggedTheFirstMessagesGroupEditsAsAGroupAndATakenNameIsRefused()
        Harness.EnterNewFolder()
        Harness.UnplugUDI()
        Using main As New itsDiveSimMainWindow
            main.Show()
            Harness.Raise(main, "btnUpdateYourUDI_Click")
            ' The messages window is reached through the update window's own button, not from the
            ' main window.
            Harness.Raise(main.itsUpdateYourUDIWindow, "btnYourUDIMessages_Click")
            Dim messages As UpdateMessagesWindow = main.itsUpdateYourUDIWindow.itsUpdateMessagesWindow
            For Each name As String In {"Reef", "Wreck"}
                Harness.Raise(messages, "btnNewGroup_Click")
                Harness.CallOn(messages, "listGroups_AfterLabelEdit", messages.listGroups, New LabelEditEventArgs(messages.listGroups.Items.Count - 1, name))
            Next
            messages.listGroups.Items(0).Selected = True

            Harness.AnswerDialogs(Sub(f) CType(f, EditMessagesDialog).txtEntry1.Text = "Turtle")
            Harness.Raise(messages, "btnEdit_Click")
            ' Message group files share the user group file format, so UsersGroupFile reads them.
            Assert.Equal("Turtle", UsersGroupFile.Read(Path.Combine("Messages", "Messages_Reef.xml")).itsEntries.GetValue(0))

            Harness.AnswerDialogs(Sub(f) CType(f, EditMessagesDialog).txtGroup.Text = "Wreck", Sub(f) Return)
            Harness.Raise(messages, "btnEdit_Click")
            Assert.Equal("Reef", messages.listGroups.Items(0).Text)
            Assert.NotEqual("Turtle", UsersGroupFile.Read(Path.Combine("Messages", "Messages_Wreck.xml")).itsEntries.GetValue(0))

            Dim rename As New LabelEditEventArgs(1, "Reef")
            Harness.AnswerDialogs(Sub(f) Return)
            Harness.CallOn(messages, "listGroups_AfterLabelEdit", messages.listGroups, rename)
            Assert.True(rename.CancelEdit)
        End Using
    End Sub

End Class
