' Shows dive summary values and closes itself on a timer: becoming visible starts tmrHide, and its
' first tick or the OK button disables the timer and hides the form. SetParams fills four labels,
' except while UDI_Vars.Fatal_Error_State is set, when two show a locked message and two are
' blanked.
Option Strict On
Option Explicit On 
Public Class Service_DiveParams

    Private Sub tmrHide_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrHide.Tick
        ' Disabling before hiding stops further ticks until the next show restarts the timer.
        Me.tmrHide.Enabled = False
        Me.Hide()
    End Sub

    Private Sub Service_DiveParams_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.tmrHide.Start()
        End If

    End Sub

    Public Sub SetParams(ByVal totaldeco As Integer, ByVal cns As Double, ByVal redive As Integer, ByVal PPO2 As String)
        If UDI_Vars.Fatal_Error_State Then
            Me.totaldecoLabel.Text = "The Dive computer"
            Me.cnsLabel.Text = "Is Locked"
            Me.outLabel.Text = ""
            Me.rediveLabel.Text = ""
        Else
            Me.totaldecoLabel.Text = totaldeco.ToString
            Me.cnsLabel.Text = cns.ToString & "%"
            Me.outLabel.Text = PPO2.ToString
            Me.rediveLabel.Text = redive.ToString & "%"
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.tmrHide.Enabled = False
        Me.Hide()
    End Sub
End Class
