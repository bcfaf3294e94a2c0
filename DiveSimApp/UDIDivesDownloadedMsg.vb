''' <summary>
''' Class whose constructor only runs component initialization and adds no other behavior.
''' </summary>
Public Class UDIDivesDownloadedMsg

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
