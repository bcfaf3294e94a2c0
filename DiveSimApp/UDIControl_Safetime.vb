''' <summary>
''' Same layout as the stop panel; SafeTime and SafeDepth take the stop places.
''' </summary>
Public Class UDIControl_Safetime
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region

End Class
