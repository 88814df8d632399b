' Stands in for Excel (a host program). CreateObject("Excel.Application") finds Application by
' its ProgId in this assembly beside the exe. It holds the cells that the caller sets; made
' visible, it writes each sheet as a CSV file in the temp folder and prints that file's path,
' where Excel would show the workbook.
<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            If Not value Then Return
            For Each sheet In Workbooks.All.SelectMany(Function(b) b.All.Values)
                Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "Excel_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".csv")
                File.WriteAllText(path, sheet.ToCsv())
                Console.WriteLine(path)
            Next
        End Set
    End Property
    Private _visible As Boolean
End Class

Public Class Workbooks
    Friend ReadOnly All As New List(Of Workbook)

    Public Function Add() As Workbook
        Dim book As New Workbook
        All.Add(book)
        Return book
    End Function
End Class

Public Class Workbook
    Friend ReadOnly All As New SortedDictionary(Of Integer, Worksheet)

    Public Function Sheets(index As Integer) As Worksheet
        If Not All.ContainsKey(index) Then All(index) = New Worksheet
        Return All(index)
    End Function
End Class

Public Class Worksheet
    ReadOnly values As New Dictionary(Of (Integer, Integer), Object)

    Public Property Cells(row As Integer, column As Integer) As Object
        Get
            Dim value As Object = Nothing
            values.TryGetValue((row, column), value)
            Return value
        End Get
        Set(value As Object)
            values((row, column)) = value
        End Set
    End Property

    ' Rows and columns from 1 to the last one set, separated by ';' as Italian Excel does.
    Friend Function ToCsv() As String
        Dim text As New Text.StringBuilder
        For r = 1 To values.Keys.Select(Function(k) k.Item1).DefaultIfEmpty().Max()
            Dim fields As New List(Of String)
            For c = 1 To values.Keys.Select(Function(k) k.Item2).DefaultIfEmpty().Max()
                Dim field As String = (Cells(r, c) & "").Replace("""", """""")
                fields.Add(If(field.IndexOfAny({";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & field & """", field))
            Next
            text.AppendLine(String.Join(";", fields))
        Next
        Return text.ToString()
    End Function
End Class
