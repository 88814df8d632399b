' Draws a heating climate curve, supply temperature against outdoor temperature, whenever the
' form's visibility changes. The handler reads two integer bounds from the Programmazione form,
' restyles Chart1, replaces any earlier series with one line series and adds a point per outdoor
' degree from 20 down to -20.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Grafico
    Public seriet As New Series
    Public i As Integer


    Private Sub Grafico_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim t As Integer


        Dim y, z As Integer

        ' Convert.ToInt64 throws on empty or non-numeric text; y is the lower bound and z the
        ' upper bound for the plotted value.
        y = Convert.ToInt64(Programmazione.TextBox8.Text)

        z = Convert.ToInt64(Programmazione.TextBox7.Text)



        ''''''''''''''''''proprietà grafico -curva

        Chart1.ChartAreas(0).BorderColor = Color.Black
        Chart1.ChartAreas(0).BorderWidth = 2
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
        Chart1.ChartAreas(0).AxisX.LabelStyle.Angle = -45
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot

        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.White
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.White
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Gray
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Gray
        Chart1.ChartAreas(0).BackColor = Color.White
        Chart1.ChartAreas(0).AxisY.Interval = 5
        Chart1.ChartAreas(0).AxisY.Minimum = 0
        Chart1.ChartAreas(0).AxisY.Maximum = 90
        Chart1.ChartAreas(0).AxisX.Interval = 2
        Chart1.ChartAreas(0).AxisX.Title = "Temperatura esterna  [°C]"
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.White
        Chart1.ChartAreas(0).AxisY.Title = "Temperatura di mandata  [°C]"
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.White

        ' Clearing first stops repeated visibility changes, including hiding, from piling up
        ' series on the chart.
        Chart1.Series.Clear()

        seriet = Chart1.Series.Add("temperatura")


        Chart1.Titles.Item("Title1").Text = "Curva climatica riscaldamento"


        seriet.Color = Color.Black

        Chart1.Titles.Item("Title1").Font = New Font("Tahoma", 10, FontStyle.Bold)
        ' Indexed X values space points by insertion order, so the axis reads 20 at the left down
        ' to -20 at the right.
        Chart1.Series(0).IsXValueIndexed = True
        seriet.BorderWidth = 2
        seriet.MarkerSize = 8
        seriet.MarkerStyle = MarkerStyle.Diamond
        seriet.LabelForeColor = Color.White
        seriet.BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        seriet.BorderColor = Color.Azure
        seriet.BackSecondaryColor = Color.Red
        seriet.ChartType = DataVisualization.Charting.SeriesChartType.Line
        seriet.SmartLabelStyle.Enabled = True
        seriet.SmartLabelStyle.AllowOutsidePlotArea = DataVisualization.Charting.LabelOutsidePlotAreaStyle.Yes
        seriet.SmartLabelStyle.IsMarkerOverlappingAllowed = False
        seriet.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.Right
        Dim vet As Double
        Dim i As Integer = 20
        ' vet starts at 0 and only the clamp changes it, so it does not follow i. Example: y = 30,
        ' z = 60 gives vet = 30 on the first of the 41 passes and leaves it there, so every point
        ' sits at 30.
        While i >= -20

            If vet < y Then
                vet = y
            ElseIf vet > z Then
                vet = z
            End If
            ' AddXY returns the new point's index, which the tooltip line uses to reach that
            ' point.
            t = seriet.Points.AddXY(i, vet)
            seriet.Points(t).ToolTip = "T. esterna: [ #VALX{F2} ] °C\nT. mandata: [ #VALY{F2} ] °C"
            i -= 1
        End While

    End Sub
End Class
