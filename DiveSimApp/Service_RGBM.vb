' Shows a summary of dive settings: SetParams fills its labels, and whenever the form becomes
' visible a timer starts that hides it on its first tick, unless OK hides it first.
Imports System.Windows.Forms

Public Class Service_RGBM

    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    Private Sub tmrHide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHide.Tick
        tmrHide.Enabled = False
        Hide()
    End Sub


    Private Sub Service_RGBM_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            tmrHide.Start()
        End If
    End Sub

    Public Sub SetParams(ByVal saltwater As Boolean, ByVal altitude As String, ByVal ean As Integer, ByVal model As String, ByVal depth As String, ByVal deepstops As Boolean)
        ' The salt-water picture is shown only when saltwater is False, the inverse of the flag.
        pictureSaltWater.Visible = Not saltwater
        altitudeLabel.Text = altitude
        ' Only 21 gets the air label; for example, 32 shows as "32%".
        If ean = 21 Then
            eanLabel.Text = "21% - Air"
        Else
            eanLabel.Text = ean.ToString & "%"
        End If
        modelLabel.Text = model
        depthLabel.Text = depth
        If deepstops Then
            deepstopLabel.Text = "  Enabled"
        End If
        If deepstops = False Then
            deepstopLabel.Text = "  Disabled"
        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        tmrHide.Enabled = False
        Hide()
    End Sub
End Class
