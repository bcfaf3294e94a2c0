''' <summary>
''' Dialog that lists the existing PC simulation group names; picking one copies it into txtNewName,
''' and OK or Cancel sets DialogResult, which closes the form.
''' </summary>
Public Class SavePCSimulationForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub SavePCSimulationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lidx As Integer
        ' GetPCSimulationsList is called once for the loop bound and again for each item, so the
        ' list is re-read for every entry.
        For lidx = 0 To DiveSimFilesSystem.FilesManager.GetPCSimulationsList.Length - 1
            listNames.Items.Add(DiveSimFilesSystem.FilesManager.GetPCSimulationsList(lidx))
        Next
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub listNames_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listNames.TextChanged

    End Sub

    Private Sub listNames_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listNames.SelectedValueChanged
        ' Copies the chosen group name into the text box, where the user can keep it or edit it.
        Me.txtNewName.Text = CStr(Me.listNames.Items.Item(Me.listNames.SelectedIndex))
    End Sub
End Class
