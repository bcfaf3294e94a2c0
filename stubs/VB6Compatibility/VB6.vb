' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which Mono does
' not have: only the fixed-length string that the program's UsbPort module uses.
Namespace VB6

    ''' <summary>
    ''' A string that always holds its fixed number of characters: a shorter value is padded with
    ''' spaces, a longer one is cut.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly m_Length As Integer
        Private m_Value As String

        Public Sub New(ByVal MaxChars As Integer)
            m_Length = MaxChars
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal text As String)
                m_Value = Left(text & Space(m_Length), m_Length)
            End Set
        End Property
    End Class

End Namespace
