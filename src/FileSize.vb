''' <summary>
''' Stores a size as a whole number of bytes in a Long, built from a value in B, KB, MB or GB using
''' powers of 1024. The comparison operators look only at that byte count. The size can be read back
''' in any unit, or as a rounded string carrying the largest fitting suffix. Negative input leaves
''' the size at 0.
''' </summary>
Public Class FileSize
    Public Enum Format
        B = 0
        KB = 1
        MB = 2
        GB = 3
    End Enum

    Private _bytes As Long = 0

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The value goes through Double and CLng, so fractional bytes are rounded, not truncated: 1.5
    ''' KB becomes 1536 bytes, and 0.5 B becomes 0.
    ''' </summary>
    Public Sub New(ByVal value As Decimal, ByVal format As Format)
        If value >= 0 Then
            Select Case format
                Case format.B
                    _bytes = CLng(value)
                Case format.KB
                    _bytes = CLng(CDbl(value) * 1024)
                Case format.MB
                    _bytes = CLng(CDbl(value) * 1024 * 1024)
                Case format.GB
                    _bytes = CLng(CDbl(value) * 1024 * 1024 * 1024)
            End Select
        End If
    End Sub

    Public Shared Operator >(ByVal lhs As FileSize, ByVal rhs As FileSize) As Boolean
        Return lhs._bytes > rhs._bytes
    End Operator

    Public Shared Operator <(ByVal lhs As FileSize, ByVal rhs As FileSize) As Boolean
        Return lhs._bytes < rhs._bytes
    End Operator

    Public Shared Operator =(ByVal lhs As FileSize, ByVal rhs As FileSize) As Boolean
        Return lhs._bytes = rhs._bytes
    End Operator

    Public Shared Operator <>(ByVal lhs As FileSize, ByVal rhs As FileSize) As Boolean
        Return lhs._bytes <> rhs._bytes
    End Operator

    Public Function ToByte() As Decimal
        Return CDec(_bytes)
    End Function
    Public Function ToKB() As Decimal
        ' The "/" operator yields a Double, so fractions survive: 1536 bytes gives 1.5 KB.
        Return CDec(_bytes / 1024)
    End Function
    Public Function ToMB() As Decimal
        Return CDec(_bytes / (1024 * 1024))
    End Function
    Public Function ToGB() As Decimal
        Return CDec(_bytes / (1024 * 1024 * 1024))
    End Function

    Public Overrides Function ToString() As String
        Dim Suffix() As String = {"B", "KB", "MB", "GB"}
        Dim i As Int32 = 0
        Dim dblSByte As Long = _bytes
        ' The loop divides and rounds at each step and stops at GB. For example, 1536 becomes
        ' CLng(1.5) = 2, giving "2 KB". Exactly 1024 stays "1024 B" because the test is strict.
        While dblSByte > 1024 And i < Suffix.Length - 1
            dblSByte = CLng(dblSByte / 1024)
            i += 1
        End While
        Return String.Format("{0:0} {1}", dblSByte, Suffix(i))
    End Function
End Class
