Namespace DataType
''' <summary>
''' Rappresenta il tipo di Dato del PLC che posso leggere/scrivere
''' </summary>
''' <remarks></remarks>
Public Enum DataType
    ''' <summary>
    ''' Members count from zero, so reordering changes their numeric values.
    ''' </summary>
    Bit
    [Byte]
    Int
    DInt
    Word
    DWord
    Real1
    Real2
    DReal1
    DReal2
    Long1
    Long2
End Enum
End Namespace
