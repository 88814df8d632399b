''' <summary>
''' The registers of a working controller: the stand-in's own register file, which each test
''' changes where its job needs.
''' </summary>
Public Module Registri
    Public Function Base() As Dictionary(Of Integer, Integer)
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Controller", "registri.txt")
        Dim registri As New Dictionary(Of Integer, Integer)
        For Each riga In IO.File.ReadAllLines(file)
            Dim kv = riga.Split("#"c)(0).Split("="c)
            If kv.Length = 2 Then registri(CInt(kv(0))) = CInt(kv(1))
        Next
        Return registri
    End Function
End Module
