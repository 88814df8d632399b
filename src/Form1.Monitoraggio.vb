' Runs the live monitoring view of Form1 from a periodic timer. Each Timer1 tick calls the three
' Carica_Tab_ routines, then reads cells in column 2 of DataGridViewX1, DataGridViewX2 and
' DataGridViewX4 to decide what the panel shows. Two alarm labels blink by switching their back
' color on alternate ticks. One cell picks one of two label layouts and image sets, and further
' cells pick the schema picture and the mode text in LabelX21. Clicking MetroTabItem5 enables the
' timer, and a tick in which errore equals 1 disables it.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Math
Imports System.DirectoryServices

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.DotNetBar.Charts.ColorScheme

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DataGrid_Tastiera_Var. Globali"

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Carica_Tab_Parametri()
        ' Disabling the timer does not end this tick: the remaining routines and the display
        ' update below still run once, and further ticks stop until Timer1 is enabled again.
        If errore = 1 Then Timer1.Enabled = False
        Carica_Tab_CTRL()
        Carica_Tab_Stato()
        ' The blink state lives in the label itself. Each tick flips the back color between red
        ' and the teal FromArgb(15, 133, 121). Any text other than "Allarm" resets the label to
        ' teal, so it never stays red after the alarm text goes away.
        If LabelX12.Text = "Allarm" Then
            If LabelX12.BackColor = Color.Red Then
                LabelX12.BackColor = Color.FromArgb(15, 133, 121)
            Else
                LabelX12.BackColor = Color.Red
            End If
        Else
            LabelX12.BackColor = Color.FromArgb(15, 133, 121)

        End If
        ' Same blink rule for the second alarm label, toggled independently of LabelX12.
        If LabelX13.Text = "Allarm" Then
            If LabelX13.BackColor = Color.Red Then
                LabelX13.BackColor = Color.FromArgb(15, 133, 121)

            Else
                LabelX13.BackColor = Color.Red
            End If
        Else
            LabelX13.BackColor = Color.FromArgb(15, 133, 121)

        End If
        ' The trimmed value in row 6 of DataGridViewX1 chooses the configuration. 0 hides four
        ' labels and uses the p2_zero pictures, while 1 shows them and uses the P2_1 pictures. Any
        ' other value leaves layout, picture and LabelX21 as a previous tick set them. Comparing
        ' the cell with a number relies on late-bound conversion of its value.
        If Trim(DataGridViewX1.Rows(6).Cells(2).Value) = 0 Then
            LabelX6.Visible = False
            LabelX12.Visible = False
            LabelX17.Visible = False
            LabelX1.Visible = False
            ' These are absolute pixel positions. The branch for value 1 sets the same ten labels
            ' to its own positions, so a label moved or added here needs a position there too.
            LabelX14.Location = New Point(279, 45)
            LabelX13.Location = New Point(279, 85)
            LabelX8.Location = New Point(400, 68)
            LabelX9.Location = New Point(400, 105)
            LabelX18.Location = New Point(814, 68)
            LabelX22.Location = New Point(410, 361)
            LabelX21.Location = New Point(410, 387)
            LabelX11.Location = New Point(271, 361)
            LabelX3.Location = New Point(619, 399)
            LabelX24.Location = New Point(471, 272)

            ' Row 13 of DataGridViewX2 selects the schema. Value 0 compares the reading in row 11
            ' with a threshold in row 9 of DataGridViewX1 and a band in row 5. Values 1 and 2 pick
            ' fixed pictures, and any other value leaves picture and LabelX21 unchanged in this
            ' layout.
            If DataGridViewX2.Rows(13).Cells(2).Value = 0 Then
                ' Example with threshold 45 and band 5: a reading of 46 takes this branch. 38 is
                ' below 45 - 5 = 40 and takes the next one. 42 lies inside the band and falls to
                ' the final Else, which shows the same picture and text as this branch.
                If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) >= CDbl(DataGridViewX1.Rows(9).Cells(2).Value) Then
                    PictureBox1.Image = My.Resources.p2_zero_schema_01
                    ' LabelX21 shows a mode only when row 10 reads "ON"; otherwise it shows the
                    ' row 10 text. Both X4 rows at 0 give the automatic text. Row 1 equal to 1
                    ' gives MAN-CAL and switches the picture, and it is tested before row 0, so
                    ' MAN-CAL wins when both are 1. With no match the label keeps its previous
                    ' text.
                    If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                        If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                            LabelX21.Text = "PDC"
                        ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-CAL"
                            PictureBox1.Image = My.Resources.p2_zero_schema_03
                        ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-PDC"
                        End If
                    Else
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    End If
                Else
                    ' Below threshold minus band, the schema_03 picture and CAL text apply. In
                    ' this branch MAN-PDC also switches the picture back to schema_01.
                    If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) < CDbl(DataGridViewX1.Rows(9).Cells(2).Value) - CDbl(DataGridViewX1.Rows(5).Cells(2).Value) Then
                        PictureBox1.Image = My.Resources.p2_zero_schema_03
                        ' This sets a default text first, so when row 10 is "ON" but no X4 case
                        ' below matches, the label shows "ON".
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                                LabelX21.Text = "CAL"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.p2_zero_schema_03
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                                PictureBox1.Image = My.Resources.p2_zero_schema_01
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If
                    Else
                        ' Inside the band (threshold - band <= reading < threshold), the display
                        ' is the same as in the at-or-above-threshold case.
                        PictureBox1.Image = My.Resources.p2_zero_schema_01
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                                LabelX21.Text = "PDC"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.p2_zero_schema_03
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If
                    End If
                End If
            Else
                ' The fixed-picture cases ignore row 11 and do not require "ON" in row 10. The row
                ' 10 text is written first and replaced only when one of the X4 cases matches.
                If DataGridViewX2.Rows(13).Cells(2).Value = 1 Then
                    PictureBox1.Image = My.Resources.p2_zero_schema_02
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "PDC"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"
                        PictureBox1.Image = My.Resources.p2_zero_schema_03
                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If
                ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 2 Then
                    ' Unlike value 1, MAN-CAL here keeps the schema_04 picture.
                    PictureBox1.Image = My.Resources.p2_zero_schema_04
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "CAL"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"
                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If
                End If
            End If
        ElseIf Trim(DataGridViewX1.Rows(6).Cells(2).Value) = 1 Then
            LabelX6.Visible = True
            LabelX12.Visible = True
            LabelX17.Visible = True
            LabelX1.Visible = True
            LabelX14.Location = New Point(241, 77)
            LabelX13.Location = New Point(241, 117)
            LabelX8.Location = New Point(366, 34)
            LabelX9.Location = New Point(366, 71)
            LabelX18.Location = New Point(853, 51)
            LabelX22.Location = New Point(376, 373)
            LabelX21.Location = New Point(376, 399)
            LabelX11.Location = New Point(234, 358)
            LabelX3.Location = New Point(509, 395)
            LabelX24.Location = New Point(422, 269)

            ' This follows the same decision tree as the value-0 layout, but with P2_1 pictures;
            ' schema_04 takes the place that schema_03 has there.
            If DataGridViewX2.Rows(13).Cells(2).Value = 0 Then
                If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) >= CDbl(DataGridViewX1.Rows(9).Cells(2).Value) Then
                    PictureBox1.Image = My.Resources.p2_1_schema_01
                    If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                        If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                            LabelX21.Text = "PDC"
                        ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-CAL"
                            PictureBox1.Image = My.Resources.P2_1_schema_04
                        ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                            LabelX21.Text = "MAN-PDC"
                        End If
                    Else
                        LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    End If
                Else
                    ' Unlike the matching branch of the other layout, LabelX21 is not preset from
                    ' row 10 here. So "ON" with no matching X4 case keeps whatever text the label
                    ' already had.
                    If CDbl(DataGridViewX2.Rows(11).Cells(2).Value) < CDbl(DataGridViewX1.Rows(9).Cells(2).Value) - CDbl(DataGridViewX1.Rows(5).Cells(2).Value) Then
                        PictureBox1.Image = My.Resources.P2_1_schema_04
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                                LabelX21.Text = "CAL"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.P2_1_schema_04
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                                PictureBox1.Image = My.Resources.p2_1_schema_01
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If

                    Else
                        PictureBox1.Image = My.Resources.p2_1_schema_01
                        If DataGridViewX2.Rows(10).Cells(2).Value = "ON" Then
                            If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                                LabelX21.Text = "PDC"
                            ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-CAL"
                                PictureBox1.Image = My.Resources.P2_1_schema_04
                            ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                                LabelX21.Text = "MAN-PDC"
                            End If
                        Else
                            LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                        End If

                    End If
                End If
            Else
                ' In this layout row 13 also accepts 5 and 6, each with its own picture. The
                ' automatic texts carry the -RISC and -SAN suffixes, and no MAN case changes the
                ' picture.
                If DataGridViewX2.Rows(13).Cells(2).Value = 1 Then
                    PictureBox1.Image = My.Resources.P2_1_schema_02
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "PDC-RISC"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"

                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If
                ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 2 Then
                    PictureBox1.Image = My.Resources.P2_1_schema_05
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "CAL-RISC"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"

                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If

                ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 5 Then
                    PictureBox1.Image = My.Resources.P2_1_schema_03
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "PDC-SAN"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"

                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If

                ElseIf DataGridViewX2.Rows(13).Cells(2).Value = 6 Then
                    PictureBox1.Image = My.Resources.P2_1_schema_06
                    LabelX21.Text = DataGridViewX2.Rows(10).Cells(2).Value
                    If (DataGridViewX4.Rows(0).Cells(2).Value = 0) And (DataGridViewX4.Rows(1).Cells(2).Value = 0) Then
                        LabelX21.Text = "CAL-SAN"
                    ElseIf DataGridViewX4.Rows(1).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-CAL"

                    ElseIf DataGridViewX4.Rows(0).Cells(2).Value = 1 Then
                        LabelX21.Text = "MAN-PDC"
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enabling Timer1 starts the polling in Timer1_Tick, and a later click resumes it after errore
    ''' stopped it. Controls(1) is taken by position in MetroShell1's collection, so reordering its
    ''' children recolors a different control.
    ''' </summary>
    Private Sub MetroTabItem5_Click(sender As Object, e As EventArgs) Handles MetroTabItem5.Click
        MetroShell1.Controls(1).ForeColor = Color.Azure
        Timer1.Enabled = True
    End Sub
#End Region
End Class
