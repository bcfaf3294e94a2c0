' Lists the saved PC simulation groups and the dive files in each group, opens the chosen dive
' through an IDiveDisplayer, and deletes either a whole group or one dive file. LoadSimulations
' fills the group list each time the control becomes visible and after every delete. Clicking a
' group fills the file list: each item's text comes from NameToDateTimeIndex, and its Tag keeps
' the raw file name. Two flags record which list was clicked last, and the Delete button acts on
' that list. SetItsDiveDisplayer must be called before a dive is loaded, because LoadSelectedDive
' calls the displayer directly.
Option Explicit On 

Imports DiveSimFilesSystem

Public Class PCSimulatorLogWindow : Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The two list Click handlers set these flags so that exactly one is True after any click.
    ''' Both start False, so Delete does nothing until a list has been clicked.
    ''' </summary>
    Dim isSimsFocused As Boolean
    Dim isSimFilesFocused As Boolean
    ''' <summary>
    ''' Receives the selected group name and the file Tag from LoadSelectedDive.
    ''' </summary>
    Private itsDiveDisplayer As IDiveDisplayer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub SetItsDiveDisplayer(ByVal dive_displayer As IDiveDisplayer)
        itsDiveDisplayer = dive_displayer
    End Sub

#End Region

    ''' <summary>
    ''' Clears both lists, then adds each name from GetPCSimulationsList. Any exception is
    ''' swallowed, so the lists keep whatever was added before the failure.
    ''' </summary>
    Public Sub LoadSimulations()
        Try
            Dim lidx As Integer
            Dim PCSimulationsNames() As String = DiveSimFilesSystem.FilesManager.GetPCSimulationsList

            listSimulationFiles.Items.Clear()
            listSimulations.Items.Clear()

            For lidx = 0 To PCSimulationsNames.Length - 1
                listSimulations.Items.Add(PCSimulationsNames(lidx))
            Next
        Catch e As Exception
        End Try
    End Sub

    Private Sub listSimulations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSimulations.Click
        Dim lidx As Integer
        Dim SimulationFilesArray() As String

        isSimsFocused = True
        isSimFilesFocused = False

        If listSimulations.SelectedItems.Count <> 1 Then Exit Sub

        ' Every item is reset to white on black and then the selected item is painted blue, so the
        ' chosen group stays visibly marked after the user clicks into the file list.
        For lidx = 0 To listSimulations.Items.Count - 1
            listSimulations.Items.Item(lidx).BackColor = Color.White
            listSimulations.Items.Item(lidx).ForeColor = Color.Black
        Next

        listSimulations.SelectedItems.Item(0).BackColor = Color.FromArgb(47, 106, 197)
        listSimulations.SelectedItems.Item(0).ForeColor = Color.White

        SimulationFilesArray = DiveSimFilesSystem.FilesManager.GetPCSimulationFilesList(listSimulations.SelectedItems.Item(0).Text)

        listSimulationFiles.Items.Clear()

        For lidx = 0 To SimulationFilesArray.Length - 1
            listSimulationFiles.Items.Add(DiveSimFilesSystem.LogHeaderFile.NameToDateTimeIndex(SimulationFilesArray(lidx)))
            ' LoadSelectedDive and btnDelete_Click read the file name from this Tag, not from the
            ' displayed text.
            listSimulationFiles.Items.Item(listSimulationFiles.Items.Count - 1).Tag = SimulationFilesArray(lidx)
        Next
    End Sub

    Private Sub LoadSelectedDive()
        ' Both lists must have exactly one selection, otherwise nothing is loaded.
        If listSimulations.SelectedItems.Count <> 1 Then Exit Sub
        If listSimulationFiles.SelectedItems.Count <> 1 Then Exit Sub

        itsDiveDisplayer.OnPCSimulationDiveDisplay(listSimulations.SelectedItems.Item(0).Text, CStr(listSimulationFiles.SelectedItems.Item(0).Tag))
    End Sub

    Private Sub btnLoadDive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadDive.Click
        Me.LoadSelectedDive()
    End Sub

    Private Sub listSimulationFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSimulationFiles.DoubleClick
        Me.LoadSelectedDive()
    End Sub

    ''' <summary>
    ''' Reloading on each show picks up groups saved while the control was hidden. It also empties
    ''' the file list.
    ''' </summary>
    Private Sub PCSimulatorLogWindow_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.LoadSimulations()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The branch depends on which list was clicked last, not on which control has keyboard
        ' focus.
        If isSimsFocused Then
            If Me.listSimulations.SelectedItems.Count <> 1 Then Exit Sub

            If MessageBox.Show("You are about to delete a group of " & _
                               "dives" & ControlChars.Cr & ControlChars.Cr & _
                               "Dive '" & Me.listSimulations.SelectedItems(0).Text & "' Would be deleted" & ControlChars.Cr & _
                               "Delete!", "Delete Group?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The True argument makes the delete recursive, so the group folder is removed
                ' together with all of its files.
                System.IO.Directory.Delete( _
                    DiveSimFilesSystem.FilesManager.GetPCSimulationsDirectory() & "\" & Me.listSimulations.SelectedItems(0).Text, True)
            End If
        ElseIf isSimFilesFocused Then
            If Me.listSimulations.SelectedItems.Count <> 1 OrElse Me.listSimulationFiles.SelectedItems.Count <> 1 Then Exit Sub
            If MessageBox.Show("Dive '" & Me.listSimulationFiles.SelectedItems(0).Text & "' Would be deleted" & ControlChars.Cr & _
                               "Delete!", "Delete Dive?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' For group "Reef" and Tag "r1", this deletes "Reef\r1.pridevio" under the simulations
                ' folder.
                System.IO.File.Delete( _
                    DiveSimFilesSystem.FilesManager.GetPCSimulationsDirectory() & "\" & Me.listSimulations.SelectedItems(0).Text & "\" & Me.listSimulationFiles.SelectedItems(0).Tag & ".pridevio")
            End If
        End If

        ' This runs whether the user answered Yes or No, so both lists are rebuilt and the file
        ' list is left empty.
        Me.LoadSimulations()
    End Sub

    Private Sub listSimulationFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSimulationFiles.Click
        Me.isSimsFocused = False
        Me.isSimFilesFocused = True
    End Sub
End Class
