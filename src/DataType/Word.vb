Namespace DataType
''' <summary>
''' Modbus words: two bytes each, high byte first, as they travel in a frame.
''' </summary>
Public Class Word
    ''' <summary>
    ''' Each pair of bytes becomes one word; a last byte without its pair is left out.
    ''' </summary>
    Public Shared Function ToArray(ByVal bytes As Byte()) As UInt16()
        Dim words(bytes.Length \ 2 - 1) As UInt16
        For i As Integer = 0 To words.Length - 1
            words(i) = CUShort(bytes(2 * i)) << 8 Or bytes(2 * i + 1)
        Next
        Return words
    End Function

    ''' <summary>
    ''' Each word becomes two bytes, high byte first.
    ''' </summary>
    Public Shared Function ToByteArray(ByVal words As UInt16()) As Byte()
        Dim bytes(words.Length * 2 - 1) As Byte
        For i As Integer = 0 To words.Length - 1
            bytes(2 * i) = CByte(words(i) >> 8)
            bytes(2 * i + 1) = CByte(words(i) And &HFF)
        Next
        Return bytes
    End Function
End Class
End Namespace
