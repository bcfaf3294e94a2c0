Option Strict Off
Option Explicit On 
Partial Public Class UDIControl_DecoDive
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The labels are public, so callers write readings into them after construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
