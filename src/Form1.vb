' Builds Modbus RTU read-holding-registers request frames with a CRC, formats byte arrays as
' spaced hex text, and fills a 16-row status table. ReadHoldingRegisters packs the slave address,
' function code, start address and count into an eight-byte frame. It then calls CRC, which covers
' every byte but the last two, and stores the checksum low byte first. DisplayValue turns such a
' frame into readable hex, and Tabella_Stato resets the status grid to fixed labels.
#Region "References and Imports"

Imports System.IO             'Get Com port | file
Imports System.Threading      '
Imports System.Drawing        '
Imports System.Drawing.Drawing2D  'To use gradient
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.IO.Ports

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variable"
    Public seriale As String
    Public prog As String
    Public errore As Integer
#End Region

#Region "Declaration"
    Dim serialPort As IO.Ports.SerialPort = Nothing
#End Region

#Region "Variables To Chart"
    Public seriet As New Series
    Public StripLine As New StripLine
    Public listax As New List(Of String)
    Public listay As New List(Of Double)
    Public p As Int32

#End Region

    ' The status label of impostazioni, the window that the no-reply paths lead back to.
    Private ReadOnly Property LabelItem1 As Object
        Get
            Return impostazioni.LabelItem1
        End Get
    End Property

#Region "Componenti"
    '''<summary>
    '''Required by the Windows Form Designer
    '''</summary>
    Private components As System.ComponentModel.IContainer

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Handles Close Button"
    'Handles Close Button
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any exception from closing is only reported in a message box; the close is not
            ' cancelled, so the form still shuts.
            serialPort.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Build completa ModBUSS RTU protocol request Message"
    'Build completa ModBUSS RTU protocol request Message
    Public Function ReadHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UShort, ByVal numberOfPoints As UShort) As Byte()
        ' msg(7) gives eight bytes, indexes 0 to 7: six header bytes followed by two CRC bytes.
        Dim msg(7) As Byte
        msg(0) = slaveAddress
        msg(1) = functionCode
        ' Start address and count go high byte first; for example, start 300 gives 300 \ 256 = 1
        ' and 300 Mod 256 = 44, that is 01 2C.
        msg(2) = startAddress \ 256  '' hi
        msg(3) = startAddress Mod 256  '' lo
        msg(4) = numberOfPoints \ 256     '' hi
        msg(5) = numberOfPoints Mod 256   '' lo
        ' CRC runs while msg(6) and msg(7) are still zero, and it ignores those two slots because
        ' its loop stops two bytes before the end.
        Dim crcBytes As Byte() = CRC(msg)
        ' The checksum goes low byte first, unlike the address and count fields above.
        msg(6) = crcBytes(0)                     '' low byte
        msg(7) = crcBytes(1)                     '' high byte
        Return msg
    End Function
#End Region

#Region "Controllo CRC ModBUSS"
    ''' <summary>
    ''' Modbus CRC-16: start at FFFF, XOR in each byte, then shift right eight times, XORing A001
    ''' whenever the bit shifted out was 1.
    ''' </summary>
    Private Function CRC(ByVal data As Byte()) As Byte()
        '' Function return 2 bytes
        Dim CRCFull As UInt16 = &HFFFFUS
        Dim CRCHigh As Byte = &HFUS, CRCLow As Byte = &HFFUS
        Dim CRCLSB As Char
        Dim CRCData(1) As Byte
        Dim i As Integer
        ' Ending at Length - 3 excludes the last two bytes; an array of fewer than three bytes
        ' runs no iterations and yields FF FF.
        For i = 0 To data.Length - 3
            CRCFull = CRCFull Xor data(i)

            Dim j As Integer
            For j = 0 To 8 - 1
                ' The low bit is saved before the shift, so the A001 decision uses the bit that
                ' falls off.
                CRCLSB = ChrW((CRCFull And &H1US))
                ' The mask clears bit 15 after the shift.
                CRCFull = (CRCFull >> 1) And &H7FFFUS

                If CRCLSB = ChrW(1) Then
                    CRCFull = CRCFull Xor &HA001US
                End If
            Next
        Next
        ' Both initial values of CRCHigh and CRCLow are overwritten here, so only the final
        ' register matters.
        CRCHigh = CRCFull >> 8
        CRCLow = CRCFull And &HFFUS
        CRCData(0) = CRCLow
        CRCData(1) = CRCHigh
        Return CRCData
    End Function
#End Region

#Region "End Build"
    ''' <summary>
    ''' Each byte becomes two uppercase hex digits and a space, so {1, 3} gives "01 03 " with a
    ''' trailing space; an empty array gives an empty string.
    ''' </summary>
    Public Function DisplayValue(ByVal values As Byte()) As String
        Dim resultstring As String = String.Empty
        Dim value As Byte
        For Each value In values
            resultstring = resultstring & String.Format("{0:X2} ", value)
        Next
        Return resultstring
    End Function
#End Region

#Region "Init Stato Table"
    Private Sub Tabella_Stato()
        Dim i As Integer = 0
        ' Clearing and then adding 16 blank rows gives indexes 0 to 15 before any cell is written,
        ' so calling again rebuilds the table instead of appending to it.
        DataGridViewX2.Rows.Clear()
        For i = 0 To 15
            Dim row As New DataGridViewRow()
            DataGridViewX2.Rows.Add(row)
        Next
        DataGridViewX2.Rows(0).Cells(1).Value = "Release Firmware"
        DataGridViewX2.Rows(1).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(2).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(3).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(4).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(5).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(6).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(7).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(8).Cells(1).Value = "Serial Number"
        DataGridViewX2.Rows(9).Cells(1).Value = "Allarmi"
        DataGridViewX2.Rows(10).Cells(1).Value = "Stato"
        DataGridViewX2.Rows(11).Cells(1).Value = "Temp. Sonda CN5"
        DataGridViewX2.Rows(12).Cells(1).Value = "Temp. Sonda CN2"
        DataGridViewX2.Rows(13).Cells(1).Value = "DO"
        DataGridViewX2.Rows(14).Cells(1).Value = "DI"
        DataGridViewX2.Rows(15).Cells(1).Value = "Indice Trend"
        ' Column 0 holds a four-digit number, always the row index plus one.
        DataGridViewX2.Rows(0).Cells(0).Value = "0001"
        DataGridViewX2.Rows(1).Cells(0).Value = "0002"
        DataGridViewX2.Rows(2).Cells(0).Value = "0003"
        DataGridViewX2.Rows(3).Cells(0).Value = "0004"
        DataGridViewX2.Rows(4).Cells(0).Value = "0005"
        DataGridViewX2.Rows(5).Cells(0).Value = "0006"
        DataGridViewX2.Rows(6).Cells(0).Value = "0007"
        DataGridViewX2.Rows(7).Cells(0).Value = "0008"
        DataGridViewX2.Rows(8).Cells(0).Value = "0009"
        DataGridViewX2.Rows(9).Cells(0).Value = "0010"
        DataGridViewX2.Rows(10).Cells(0).Value = "0011"
        DataGridViewX2.Rows(11).Cells(0).Value = "0012"
        DataGridViewX2.Rows(12).Cells(0).Value = "0013"
        DataGridViewX2.Rows(13).Cells(0).Value = "0014"
        DataGridViewX2.Rows(14).Cells(0).Value = "0015"
        DataGridViewX2.Rows(15).Cells(0).Value = "0016"
        ' Rows 2 to 8 are hidden, leaving row 1 as the only visible Serial Number row.
        For i = 2 To 8
            DataGridViewX2.Rows(i).Visible = False
        Next
    End Sub
#End Region

End Class
