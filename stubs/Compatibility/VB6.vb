' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library, not to be had
' here): only the members that the program calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' A string that always holds exactly its fixed number of characters, padded with spaces or cut.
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
            Set(ByVal NewValue As String)
                If NewValue Is Nothing Then NewValue = ""
                If NewValue.Length > m_Length Then
                    m_Value = NewValue.Substring(0, m_Length)
                Else
                    m_Value = NewValue.PadRight(m_Length)
                End If
            End Set
        End Property
    End Class

    Public Module Support
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        ''' <summary>
        ''' The folder of the running program, without a trailing separator.
        ''' </summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        End Function
    End Module

End Namespace
