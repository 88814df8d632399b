Namespace DataType
''' <summary>
''' Modbus reals: a Single in two words, the low word first.
''' </summary>
Public Class Real
    ''' <summary>
    ''' Each four bytes become one Single with their two words swapped; bytes that don't fill a
    ''' group of four are left out.
    ''' </summary>
    Public Shared Function ToArrayInverse(ByVal bytes As Byte()) As Single()
        Dim words As UInt16() = Word.ToArray(bytes)
        Dim reals(bytes.Length \ 4 - 1) As Single
        For i As Integer = 0 To reals.Length - 1
            Dim bits As UInt32 = CUInt(words(2 * i + 1)) << 16 Or words(2 * i)
            reals(i) = BitConverter.ToSingle(BitConverter.GetBytes(bits), 0)
        Next
        Return reals
    End Function
End Class
End Namespace
