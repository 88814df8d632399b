' Shows a stacked column chart of PDC and Caldaia times per date, rebuilt from the module arrays
' datatrend, tempoPDC and tempoCALDAIA each time the form is activated. Each segment is labelled
' with the matching text from oraMINUTIpdc or oraMINUTIcaldaia, and texts containing "errore" turn
' it red. A button hides the form and returns to Cronologia.
Imports System.Windows.Forms.DataVisualization.Charting


Public Class Instagrafici
    Public seriet As New Series
    Public StripLine As New StripLine
    Public listax As New List(Of String)
    Public listay As New List(Of Double)
    ''' <summary>
    ''' Shared point counter, reset to 0 before each label loop.
    ''' </summary>
    Public i As Integer


    Private Sub ButtonX3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX3.Click
        Me.Hide()
        Cronologia.Show()
    End Sub

    ''' <summary>
    ''' Activated fires each time the form gains focus, so the chart is rebuilt from the current
    ''' arrays on every return to it.
    ''' </summary>
    Private Sub Instagrafici_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If (Chart1.Series.Count = 1) Then

            Chart1.Series.Remove(Chart1.Series(0))

        End If

        ' Sets the shared numtrend to 52 when the SOVRASCRITTO flag is 1.
        If SOVRASCRITTO = 1 Then
            numtrend = 52

        End If
        'STAMPO IL GRAFICO PER LA PRIMA VOLTA
        Dim nomeSerie, datevisual() As String
        Dim pdc1(), caldaia1() As Double

        pdc1 = tempoPDC
        caldaia1 = tempoCALDAIA
        datevisual = datatrend


        Dim seriesName() As String = New String(1) {"Tempo PDC", "Tempo Caldaia"}

        ' Clear removes whatever series remain, so the two added below are the only ones on the
        ' chart.
        Chart1.Series.Clear()

        For Each nomeSerie In seriesName
            Chart1.Series.Add(New Series(nomeSerie))
            Chart1.Series(nomeSerie).IsValueShownAsLabel = True
            ' StackedColumn places both series' values for the same date on top of each other in
            ' one column.
            Chart1.Series(nomeSerie).ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn

            If nomeSerie = "Tempo PDC" Then

                ' DataBindXY makes one point per date, in array order; the loop pairs point i with
                ' oraMINUTIpdc(i), so that array needs at least as many entries as there are
                ' points.
                Chart1.Series(nomeSerie).Points.DataBindXY(datevisual, (pdc1))

                Dim puntopdc As DataPoint

                i = 0

                For Each puntopdc In Chart1.Series(nomeSerie).Points

                    puntopdc.Label = oraMINUTIpdc(i)

                    ' A label text containing "errore" marks the point with a white label on a red
                    ' segment.
                    If (oraMINUTIpdc(i).Contains("errore")) Then
                        puntopdc.LabelForeColor = Color.White

                        puntopdc.Color = Color.Red
                    End If


                    i = i + 1
                Next

            Else

                ' Same binding and labelling as above, with caldaia1 values and oraMINUTIcaldaia
                ' texts.
                Chart1.Series(nomeSerie).Points.DataBindXY(datevisual, (caldaia1))

                Dim puntocaldaia As DataPoint

                i = 0

                For Each puntocaldaia In Chart1.Series(nomeSerie).Points

                    puntocaldaia.Label = oraMINUTIcaldaia(i)

                    If (oraMINUTIcaldaia(i).Contains("errore")) Then
                        puntocaldaia.LabelForeColor = Color.White

                        puntocaldaia.Color = Color.Red
                    End If

                    i = i + 1
                Next


            End If

        Next

        Chart1.ChartAreas(0).BorderColor = Color.Black
        Chart1.ChartAreas(0).BorderWidth = 2
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
        Chart1.ChartAreas(0).AxisX.LabelStyle.Angle = -45
        Chart1.ChartAreas(0).AxisX.LabelStyle.Font = New System.Drawing.Font(Me.Font.Name, 10, FontStyle.Regular)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(169, 179, 148)
        Chart1.ChartAreas(0).BackSecondaryColor = Color.FromArgb(169, 179, 148)
        Chart1.ChartAreas(0).AxisY.Interval = 5
        ' Interval 1 labels every date on X; Y is fixed at 0 to 30, so stacks taller than 30 are
        ' cut off at the top.
        Chart1.ChartAreas(0).AxisX.Interval = 1
        Chart1.ChartAreas(0).AxisY.Minimum = 0
        Chart1.ChartAreas(0).AxisY.Maximum = 30
        Chart1.ChartAreas(0).AxisX.Title = "Data"
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Blue
        Chart1.ChartAreas(0).AxisY.Title = "Tempo"
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        i = 0


        Chart1.Titles.Item("Title1").Font = New Font("Tahoma", 10, FontStyle.Bold)
        Chart1.Titles.Item("Title1").Text = "CRONOLOGIA"


        'CHART
        Chart1.Legends(0).AutoFitMinFontSize = 5
        Chart1.Legends(0).IsTextAutoFit = True
        Chart1.Legends(0).Enabled = True

    End Sub
End Class
