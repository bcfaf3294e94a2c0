' Dialog for editing fourteen text entries, each of which must pass
' DiveSimFilesSystem.Validator.IsLatinName. Each keystroke in any entry revalidates only that box
' and shows or clears an error icon beside it. The fourteen clear controls share one handler that
' empties the matching entry. Save checks all fourteen again and closes with OK only if every one
' passes; Cancel closes with Cancel.
Partial Public Class EditUsersDialog

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Private Sub EditUsersDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		' Because Or does not short-circuit, all fourteen checks run every time, but a single
		' failure is enough to block saving. The early exit leaves DialogResult unset, so a modal
		' dialog stays open for correction.
		If Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry1.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry2.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry3.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry4.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry5.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry6.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry7.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry8.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry9.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry10.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry11.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry12.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry13.Text) Or Not DiveSimFilesSystem.Validator.IsLatinName(txtEntry14.Text) Then
			MessageBox.Show("Only latin characters allowed!")
			Exit Sub
		End If

		' Setting DialogResult on a form shown with ShowDialog hides it and returns OK to the
		' caller.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

	End Sub

	Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClear1.Click, btnClear2.Click, btnClear3.Click, btnClear4.Click, _
	btnClear5.Click, btnClear6.Click, btnClear7.Click, btnClear8.Click, btnClear9.Click, btnClear10.Click, btnClear11.Click, btnClear12.Click, btnClear13.Click, btnClear14.Click
		' DirectCast throws unless the sender is a PictureBox. The matching depends on the
		' designer names as exact strings, so a renamed control falls through and nothing happens.
		Select Case DirectCast(sender, PictureBox).Name
			Case "btnClear1"
				' Emptying the text raises TextChanged, which revalidates this box and updates its
				' error icon.
				txtEntry1.Text = String.Empty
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

	Private Sub txtEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntry1.TextChanged, _
txtEntry2.TextChanged, txtEntry3.TextChanged, txtEntry4.TextChanged, txtEntry5.TextChanged, _
txtEntry6.TextChanged, txtEntry7.TextChanged, txtEntry8.TextChanged, txtEntry9.TextChanged, txtEntry10.TextChanged, txtEntry11.TextChanged, txtEntry12.TextChanged, txtEntry13.TextChanged, txtEntry14.TextChanged
		' This handler serves all fourteen entries, so the sender identifies which box to
		' validate.
		Dim tb As TextBox = CType(sender, TextBox)
		If DiveSimFilesSystem.Validator.IsLatinName(tb.Text) Then
			' An empty message removes this box's error icon.
			errorProvider.SetError(tb, "")
		Else
			errorProvider.DataSource = tb
			errorProvider.SetError(tb, "Only Latin Characters!")
		End If

	End Sub
End Class
