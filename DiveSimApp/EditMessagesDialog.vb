' Dialog for editing fourteen text entries, each paired with its own clear button, that accepts
' them only when every entry passes Validator.IsLatinName. Typing in any entry rechecks just that
' box and shows or clears an error icon beside it. Save repeats the check across all fourteen and
' only then sets DialogResult to OK. Cancel sets DialogResult to Cancel without checking anything.
Imports DiveSimFilesSystem

Public Class EditMessagesDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub EditMessagesDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Or rather than OrElse, so every one of the fourteen checks runs even after one fails.
        ' The outcome is still false if any single entry is rejected.
        If Validator.IsLatinName(txtEntry1.Text) = False Or _
           Validator.IsLatinName(txtEntry2.Text) = False Or _
           Validator.IsLatinName(txtEntry3.Text) = False Or _
           Validator.IsLatinName(txtEntry4.Text) = False Or _
           Validator.IsLatinName(txtEntry5.Text) = False Or _
           Validator.IsLatinName(txtEntry6.Text) = False Or _
           Validator.IsLatinName(txtEntry7.Text) = False Or _
           Validator.IsLatinName(txtEntry8.Text) = False Or _
           Validator.IsLatinName(txtEntry9.Text) = False Or _
           Validator.IsLatinName(txtEntry10.Text) = False Or _
           Validator.IsLatinName(txtEntry11.Text) = False Or _
           Validator.IsLatinName(txtEntry12.Text) = False Or _
           Validator.IsLatinName(txtEntry13.Text) = False Or _
           Validator.IsLatinName(txtEntry14.Text) = False Then
            ' Exiting here leaves DialogResult unchanged, so the dialog stays open for the user to
            ' correct the entries.
            MessageBox.Show("Only latin characters allowed!")
            Exit Sub
        End If
        ' Assigning DialogResult on a form shown with ShowDialog closes it and returns this value
        ' to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

    End Sub

    ''' <summary>
    ''' One handler serves all fourteen clear buttons and tells them apart by control name.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear11.Click, btnClear10.Click, btnClear9.Click, btnClear8.Click, btnClear7.Click, btnClear6.Click, btnClear5.Click, btnClear4.Click, btnClear3.Click, btnClear2.Click, btnClear1.Click, btnClear14.Click, btnClear13.Click, btnClear12.Click
        ' The sender must be a PictureBox, or CType throws InvalidCastException. A control whose
        ' name matches no case does nothing.
        Select Case CType(sender, PictureBox).Name
            Case "btnClear1"
                txtEntry1.Text = String.Empty
                ' Focus returns to the emptied box so the user can type a replacement straight
                ' away.
                txtEntry1.Focus()
            Case "btnClear2"
                txtEntry2.Text = String.Empty
                txtEntry2.Focus()
            Case "btnClear3"
                txtEntry3.Text = String.Empty
                txtEntry3.Focus()
            Case "btnClear4"
                txtEntry4.Text = String.Empty
                txtEntry4.Focus()
            Case "btnClear5"
                txtEntry5.Text = String.Empty
                txtEntry5.Focus()
            Case "btnClear6"
                txtEntry6.Text = String.Empty
                txtEntry6.Focus()
            Case "btnClear7"
                txtEntry7.Text = String.Empty
                txtEntry7.Focus()
            Case "btnClear8"
                txtEntry8.Text = String.Empty
                txtEntry8.Focus()
            Case "btnClear9"
                txtEntry9.Text = String.Empty
                txtEntry9.Focus()
            Case "btnClear10"
                txtEntry10.Text = String.Empty
                txtEntry10.Focus()
            Case "btnClear11"
                txtEntry11.Text = String.Empty
                txtEntry11.Focus()
            Case "btnClear12"
                txtEntry12.Text = String.Empty
                txtEntry12.Focus()
            Case "btnClear13"
                txtEntry13.Text = String.Empty
                txtEntry13.Focus()
            Case "btnClear14"
                txtEntry14.Text = String.Empty
                txtEntry14.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Validation runs on every keystroke in any entry, marking only the box that changed.
    ''' </summary>
    Private Sub txtEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntry14.TextChanged, txtEntry13.TextChanged, txtEntry12.TextChanged, txtEntry11.TextChanged, txtEntry10.TextChanged, txtEntry9.TextChanged, txtEntry8.TextChanged, txtEntry7.TextChanged, txtEntry6.TextChanged, txtEntry5.TextChanged, txtEntry4.TextChanged, txtEntry3.TextChanged, txtEntry2.TextChanged, txtEntry1.TextChanged
        Dim txtBox As TextBox = CType(sender, TextBox)
        If Validator.IsLatinName(txtBox.Text) Then
            ' Passing an empty string to SetError removes that box's error icon once its text is
            ' accepted again.
            errorProvider.SetError(txtBox, "")
        Else
            errorProvider.DataSource = txtBox
            errorProvider.SetError(txtBox, "Only Latin Characters!")
        End If
    End Sub
End Class
