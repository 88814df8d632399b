''' <summary>
''' Values shared by the windows, and the bit conversions that split a register in its two bytes.
''' </summary>
Module Module1
    ' Chart that Instagrafici shows: 0, 1 or 2, set by the label clicked in Form1.
    Public graficoint As Integer
    ' Cycles in the history, from the trend index (status row 15); 52 once it has wrapped.
    Public numtrend As Integer
    ' 1 when the history has wrapped (cycle 52 is filled), else 0.
    Public SOVRASCRITTO As Integer
    ' Programmazione box (1, 7, 8, 11) that SceltaTemperatura writes back to.
    Public tempprogrammaz As Integer
    ' 1 while SceltaOra is open on Programmazione's time.
    Public TESTORA As Integer
    ' History cycles, one entry a cycle, for Instagrafici.
    Public tempoPDC() As Double
    Public tempoCALDAIA() As Double
    Public giornomese() As String
    Public oraMINUTIpdc() As String
    Public oraMINUTIcaldaia() As String
    Public datatrend() As String
    Public anno(51) As String

    ''' <summary>
    ''' The 16 bits of n as text: the high byte's 8 digits, a space, the low byte's 8 digits.
    ''' 262 gives "00000001 00000110".
    ''' </summary>
    Public Function bitizzo(ByVal n As Integer) As String
        Dim bits As String = Convert.ToString(n And &HFFFF, 2).PadLeft(16, "0"c)
        Return bits.Substring(0, 8) & " " & bits.Substring(8)
    End Function

    ''' <summary>
    ''' A string of binary digits read back as a number: "0000000100000110" gives 262.
    ''' </summary>
    Public Function BinToInt(ByVal bits As String) As Integer
        Return Convert.ToInt32(bits, 2)
    End Function
End Module
