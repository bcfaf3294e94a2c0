''' <summary>
''' Callers write readings into the public labels drawn over the screen image.
''' </summary>
Public Class UDIControl_Stoptime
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
