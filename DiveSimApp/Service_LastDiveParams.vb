''' <summary>
''' Shows last-dive values and closes itself on a timer: becoming visible starts tmrHide, and its
''' first tick or the OK button disables the timer and hides the form. SetParams writes sit and fly
''' through DiveSimFilesSystem.Validator.GetTimeString and the other values as plain integers. While
''' UDI_Vars.Fatal_Error_State is set, the fly value is ignored and shown as "---", and every other
''' label is filled as usual.
''' </summary>
Public Class Service_LastDiveParams

    Private Sub tmrHide_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrHide.Tick
        Me.tmrHide.Enabled = False
        Me.Hide()
    End Sub

    Private Sub Service_LastDiveParams_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.tmrHide.Start()
        End If
    End Sub

    Public Sub SetParams(ByVal sit As Integer, ByVal tdive As Integer, ByVal fly As Integer, ByVal dmax As Integer, ByVal dive As Integer)
        If UDI_Vars.Fatal_Error_State Then
            Me.sitLabel.Text = DiveSimFilesSystem.Validator.GetTimeString(sit)
            Me.tdiveLabel.Text = tdive.ToString
            Me.flyLabel.Text = "---"
            Me.dmaxLabel.Text = dmax.ToString
            Me.diveLabel.Text = dive.ToString
        Else
            Me.sitLabel.Text = DiveSimFilesSystem.Validator.GetTimeString(sit)
            Me.tdiveLabel.Text = tdive.ToString
            Me.flyLabel.Text = DiveSimFilesSystem.Validator.GetTimeString(fly)
            Me.dmaxLabel.Text = dmax.ToString
            Me.diveLabel.Text = dive.ToString
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.tmrHide.Enabled = False
        Me.Hide()
    End Sub
End Class
