''' <summary>
''' User control whose constructor only runs component initialization, adding nothing else.
''' </summary>
Public Class UDIControl_StartDive

    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
