' Handlers on the main form. They copy its status, parameter and remote-control grids into the
' Parametri form. Timer2 writes one Modbus holding register over the serial port, and other
' handlers open chart and history forms and load a plant list into the Impianti form.
' Timer3_Tick_1 appends one reading per tick to the chart series seriet and to the parallel lists
' listax and listay, and ButtonX1_Click later writes those lists to a text file. Timer2 does
' nothing until its Enabled is set, which PictureBox4_Click does.
Imports System.IO.Ports
Imports DevComponents.DotNetBar
Imports DevComponents.Instrumentation
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub MetroTabItem3_Click_2(sender As System.Object, e As System.EventArgs) Handles MetroTabItem3.Click
        ' SelectAll makes SelectedRows hold every row of the source grid. Each target grid is
        ' cleared first, so repeated clicks replace its rows rather than add to them. Cells are
        ' copied by ColumnIndex, so each target grid needs at least as many columns as its source.
        ' The ascending sort on column 0 fixes the row order whatever order SelectedRows returns.
        DataGridViewX2.SelectAll()
        Dim rows As DataGridViewSelectedRowCollection = DataGridViewX2.SelectedRows
        With Parametri.StatoDgv
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                ' Rows.Add returns the index of the new empty row, which is then filled cell by
                ' cell.
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.StatoDgv.Sort(Parametri.StatoDgv.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewX1.SelectAll()
        rows = DataGridViewX1.SelectedRows
        With Parametri.ParametriDgv
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.ParametriDgv.Sort(Parametri.ParametriDgv.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewX3.SelectAll()
        rows = DataGridViewX3.SelectedRows
        ' rows now holds DataGridViewX4's rows, and these are what CtrRemotoDgw receives.
        DataGridViewX4.SelectAll()
        rows = DataGridViewX4.SelectedRows
        With Parametri.CtrRemotoDgw
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.CtrRemotoDgw.Sort(Parametri.CtrRemotoDgw.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Parametri.Show()
    End Sub
    Private Sub PictureBox4_Click(sender As System.Object, e As System.EventArgs)
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick uses function code 0x10 (Modbus Write Multiple Registers) on register offset 3002
    ''' at the configured device address. If row 10, column 2 of the status grid reads
    ''' "REGOLAZIONE", it writes 1 and reloads the control tab. Otherwise, if row 2, column 2 of
    ''' DataGridViewX4 equals 1, it writes 0. In any other case nothing is sent.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Dim indirizzo As Byte = My.Settings.indirizzo
        Dim funzione As Byte = &H10
        Dim offset As UInt16
        If DataGridViewX2.Rows(10).Cells(2).Value = "REGOLAZIONE" Then
            OPENSTARGATE()
            offset = 3002
            Dim ListaValori() As UInt16
            ListaValori = {1}
            'imposto
            Dim valarr() As Byte = ClimaPDC.DataType.Word.ToByteArray(ListaValori)
            Dim res As Byte() = WriteHoldingRegisters(indirizzo, funzione, offset, valarr)
            serialPort.Write(res, 0, res.Length)
            CLOSESTARGATE()
            Carica_Tab_CTRL()
        ElseIf DataGridViewX4.Rows(2).Cells(2).Value = 1 Then
            OPENSTARGATE()
            offset = 3002
            Dim ListaValori() As UInt16
            ListaValori = {0}
            'imposto
            Dim valarr() As Byte = ClimaPDC.DataType.Word.ToByteArray(ListaValori)
            Dim res As Byte() = WriteHoldingRegisters(indirizzo, funzione, offset, valarr)
            serialPort.Write(res, 0, res.Length)
            CLOSESTARGATE()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same grid copy into Parametri as the MetroTabItem3 handler, then shows that form.
    ''' </summary>
    Private Sub MetroTabItem2_Click(sender As System.Object, e As System.EventArgs) Handles MetroTabItem2.Click
        DataGridViewX2.SelectAll()
        Dim rows As DataGridViewSelectedRowCollection = DataGridViewX2.SelectedRows
        With Parametri.StatoDgv
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.StatoDgv.Sort(Parametri.StatoDgv.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewX1.SelectAll()
        rows = DataGridViewX1.SelectedRows
        With Parametri.ParametriDgv
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.ParametriDgv.Sort(Parametri.ParametriDgv.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridViewX3.SelectAll()
        rows = DataGridViewX3.SelectedRows
        DataGridViewX4.SelectAll()
        rows = DataGridViewX4.SelectedRows
        With Parametri.CtrRemotoDgw
            .Rows.Clear()
            For Each row As DataGridViewRow In rows
                Dim n As Integer = .Rows.Add()
                For Each c As DataGridViewCell In row.Cells
                    .Rows(n).Cells(c.ColumnIndex).Value = c.Value
                Next
            Next
        End With
        Parametri.CtrRemotoDgw.Sort(Parametri.CtrRemotoDgw.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Parametri.Show()
    End Sub
    ''' <summary>
    ''' A label reading "AL1" opens nothing. Otherwise graficoint is set to 2 before a new
    ''' Instagrafici window is created and shown.
    ''' </summary>
    Private Sub LabelX7_Click(sender As System.Object, e As System.EventArgs) Handles LabelX7.Click
        If LabelX7.Text <> "AL1" Then
            graficoint = 2
            Dim f2 As Instagrafici
            f2 = OpenProgram(Instagrafici)
            f2.Show()
        End If
    End Sub
    ''' <summary>
    ''' The argument is never read; it only fixes the type F. Each call returns a brand-new instance
    ''' through its parameterless constructor, which the New constraint requires.
    ''' </summary>
    Public Function OpenProgram(Of F As {Form, New})(ByVal ThisOne As F) As F
        Return Activator.CreateInstance(Of F)()
    End Function

    ''' <summary>
    ''' Same as LabelX7_Click but for LabelX13, with graficoint 0.
    ''' </summary>
    Private Sub LabelX13_Click(sender As System.Object, e As System.EventArgs)
        If LabelX13.Text <> "AL1" Then
            graficoint = 0
            Dim f2 As Instagrafici
            f2 = OpenProgram(Instagrafici)
            f2.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same as LabelX7_Click but for LabelX9, with graficoint 1.
    ''' </summary>
    Private Sub LabelX9_Click(sender As System.Object, e As System.EventArgs)
        If LabelX9.Text <> "AL1" Then
            graficoint = 1
            Dim f2 As Instagrafici
            f2 = OpenProgram(Instagrafici)
            f2.Show()
        End If
    End Sub
    Private Sub Timer3_Tick_1(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        Dim ascissa As String
        Dim ordinata As Double
        Dim i As Integer
        ' The label text must end with a two-character unit and the rest must parse as a number.
        ' For example, "21.50°C" becomes 21.5. A label reading "AL1" adds no point, as it opens no
        ' chart.
        If LabelX7.Text = "AL1" Then Exit Sub
        ordinata = CDbl(Trim(Microsoft.VisualBasic.Left(LabelX7.Text, Len(LabelX7.Text) - 2)))
        ascissa = TimeOfDay
        listax.Add(ascissa)
        listay.Add(ordinata)
        i = seriet.Points.AddXY(TimeOfDay, ordinata)
        ' p counts the points added so far and is used as a point index. From the second tick on,
        ' only the newest point shows its value label. For example, on tick two p is 1, so point 1
        ' gets the orange label and point 0 loses its label; p then becomes 2.
        If p > 0 Then
            seriet.Points(p).IsValueShownAsLabel = True
            seriet.Points(p).LabelBackColor = System.Drawing.Color.Orange
            seriet.Points(p).LabelBorderColor = System.Drawing.Color.Red
            seriet.Points(p - 1).IsValueShownAsLabel = False
        End If
        ' #VALY{F2} is a chart keyword that shows the point's Y value with two decimals in the
        ' tooltip.
        seriet.Points(i).ToolTip = " [ #VALY{F2} ] °C"
        p += 1
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        Dim linea As String
        ' Miscelata.txt on the desktop is always recreated empty, by create or by delete then
        ' create, so the export holds only the current lists. The Delete call sits outside the
        ' Try, so a failure there is not caught by these handlers.
        Dim FilePath As String = My.Computer.FileSystem.SpecialDirectories.Desktop & "\Miscelata.txt"
        If System.IO.File.Exists(FilePath) = False Then
            Try
                System.IO.File.Create(FilePath).Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        Else
            System.IO.File.Delete(FilePath)
            Try
                System.IO.File.Create(FilePath).Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End If

        ' Append mode only adds to the file just emptied. Each line is the time text, " ; ", then
        ' the reading in the current culture's number format.
        Dim writer As New System.IO.StreamWriter(FilePath, True)
        For I = 0 To listax.Count - 1
            linea = listax(I) & " ; " & listay(I)
            ' Strips any CR/LF pair so each time/reading pair stays on a single line.
            linea = Replace(linea, vbCrLf, "")
            writer.WriteLine(linea)
        Next
        writer.Close()
        MsgBox("Creato il file: " & FilePath, MsgBoxStyle.Information)
    End Sub

    Private Sub MetroTabItem8_Click(sender As System.Object, e As System.EventArgs) Handles MetroTabItem8.Click
        ' numtrend comes from row 15, column 2 of the status grid. Timer1 is stopped before the
        ' main form hides and Cronologia is shown.
        numtrend = DataGridViewX2.Rows(15).Cells(2).Value
        Timer1.Enabled = False
        Cronologia.Show()
        Me.Hide()
    End Sub

    Private Sub MetroTabItem9_Click(sender As System.Object, e As System.EventArgs) Handles MetroTabItem9.Click
        Me.Hide()
        ' ImpModBusMix.txt is read from the executable's folder. A missing file makes the
        ' StreamReader constructor throw, which nothing here catches.
        Dim filename As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        filename = filename & "\ImpModBusMix.txt"
        Impianti.Show()
        ' When impostazioni already has a ComboBox1 value, the plant fields are prefilled and
        ' ButtonX1 is disabled. Otherwise the fields are blanked and ButtonX1 is enabled.
        If impostazioni.ComboBox1.Text <> "" Then
            Impianti.TextBox1.Text = impostazioni.TextBoxX2.Text
            Impianti.TextBox2.Text = impostazioni.ComboBox1.Text
            Impianti.ButtonX1.Enabled = False
        Else
            Impianti.TextBox1.Text = ""
            Impianti.TextBox2.Text = ""
            Impianti.ButtonX1.Enabled = True
        End If
        Impianti.DataGridView1.Rows.Clear()
        Dim s As String
        Dim a As String()
        Dim contax As Integer
        Dim stax As String
        Using reader As New System.IO.StreamReader(filename)
            Do While reader.Peek() <> -1
                s = reader.ReadLine()
                ' Each line must be "number,name". A line without a comma fails on a(1), and a
                ' non-numeric first field fails on its implicit conversion to Integer.
                a = s.Split(","c)
                contax = a(0)
                stax = a(1)
                Impianti.DataGridView1.Rows.Add(contax, stax)
            Loop
        End Using
        If impostazioni.ComboBox1.Text <> "" Then
            For Each row As DataGridViewRow In Impianti.DataGridView1.Rows
                ' Filling the grid selects row 0, so that row is deselected before the match is
                ' selected.
                If row.Cells(0).Value = impostazioni.TextBoxX2.Text Then
                    Impianti.DataGridView1.Rows(0).Selected = False
                    row.Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Disposes the designer's components container, then always calls the base Dispose in Finally,
    ''' even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
