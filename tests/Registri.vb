''' <summary>
''' The registers of a working controller: the stand-in's own register file, which each test
''' changes as it needs.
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

    ''' <summary>
    ''' The base registers with the given register, value pairs changed.
    ''' </summary>
    Public Function Con(ParamArray coppie() As Integer) As Dictionary(Of Integer, Integer)
        Dim r = Base()
        For i = 0 To coppie.Length - 1 Step 2
            r(coppie(i)) = coppie(i + 1)
        Next
        Return r
    End Function

    ''' <summary>
    ''' The same, with the changes written "register=value register=value ...".
    ''' </summary>
    Public Function Con(ByVal modifiche As String) As Dictionary(Of Integer, Integer)
        Return Con(modifiche.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) CInt(x)).ToArray())
    End Function
End Module
