' Extends a series of observations, taken from the first column of the main form's grid, with
' recursive moving-average forecasts, then tabulates and plots them. On load the observed values
' are copied into a list. Each forecast is computed from the newest entries of that list and then
' appended to it, so later forecasts build on earlier ones. The grid is filled and colored first,
' and the chart is drawn last from the grid's forecast column.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Form2_Ma

    ''' <summary>
    ''' Observation count, taking the source grid's last row as its empty new-row; forecast numbers
    ''' continue from it.
    ''' </summary>
    Dim kontroler As Integer = Form1_Ma.DataGridView1.Rows.Count - 1
    ''' <summary>
    ''' Observed values first, then each forecast in turn; order matters because lags are read from
    ''' the end.
    ''' </summary>
    Dim prognozyOstateczne As New List(Of Double)

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' numer, prognoza and one column per lag: the MA fit has no intercept.
            DataGridView1.ColumnCount = 2 + Form1_Ma.rzadregresji
            DataGridView1.Columns(0).Name = "numer"
            DataGridView1.Columns(1).Name = "prognoza"
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 100

            For i As Integer = 2 To DataGridView1.Columns.Count - 1

                DataGridView1.Columns(i).Name = "yt-" + (i - 1).ToString

            Next

            ' Stops at Count - 2 to leave out the source grid's last row.
            For i As Integer = 0 To Form1_Ma.DataGridView1.Rows.Count - 2

                prognozyOstateczne.Add(Form1_Ma.DataGridView1.Rows(i).Cells(0).Value)

            Next

            DataGridView1.Rows.Clear()
            DataGridView1.Rows.Add()
            DataGridView1.Rows(0).Cells(0).Value = "Współczynniki"


            ' The coefficient of lag j, at index j - 1, stands over the column yt-j.
            For i As Integer = 2 To DataGridView1.Columns.Count - 1
                DataGridView1.Rows(0).Cells(i).Value = "a" + (i - 1).ToString + "=" + Form1_Ma.MacierzOstateczna(i - 2).ToString
                DataGridView1.Rows(0).Cells(i).Style.BackColor = Color.YellowGreen
            Next

            ' Row i of the grid holds forecast i, since row 0 is the coefficient row.
            For i As Integer = 1 To Form1_Ma.liczbaprognoz

                DataGridView1.Rows.Add()
                DataGridView1.Rows(i).Cells(0).Value = kontroler + i
                Dim prognoza As Double = 0


                ' Lag x reads the x-th newest list entry: with order 2 and observations ending 5,
                ' 7, the first forecast is a1*7 + a2*5.
                For x As Integer = 1 To Form1_Ma.rzadregresji
                    prognoza += Form1_Ma.MacierzOstateczna(x - 1) * prognozyOstateczne(prognozyOstateczne.Count - x)
                    DataGridView1.Rows(i).Cells(1 + x).Value = prognozyOstateczne(prognozyOstateczne.Count - (x))

                Next

                DataGridView1.Rows(i).Cells(1).Value = prognoza
                DataGridView1.Rows(i).Cells(1).Style.BackColor = Color.LightBlue
                ' Appending makes this forecast the next row's lag 1.
                prognozyOstateczne.Add(prognoza)

            Next

            ' Coral marks lag cells that hold forecasts rather than observations. Row i has i - 1
            ' such lags, so with order 3, row 2 colors only yt-1, and from row 4 on every lag
            ' column is colored.
            For i As Integer = 1 To DataGridView1.Rows.Count - 1

                If i > Form1_Ma.rzadregresji Then

                    For x As Integer = 1 To DataGridView1.Columns.Count - 2
                        DataGridView1.Rows(i).Cells(x + 1).Style.BackColor = Color.LightCoral

                    Next

                Else

                    For x As Integer = 1 To i - 1
                        DataGridView1.Rows(i).Cells(x + 1).Style.BackColor = Color.LightCoral

                    Next

                End If

            Next

            ' Any exception above is reported in a message box, leaving the form partly filled.
            tworz_wykres(0, 0)

        Catch ex As Exception

            MsgBox("Error: " & ex.Message)

        End Try


    End Sub


    Private Sub tworz_wykres(ByVal wartosc As Integer, wartosc2 As Integer)

        Dim min As Double = 0
        Dim max As Double = 0

        ' The Y axis is fitted to the forecasts alone, because the scans cover only the last
        ' liczbaprognoz list entries.
        min = prognozyOstateczne(prognozyOstateczne.Count - 1)
        max = prognozyOstateczne(prognozyOstateczne.Count - 1)

        For i As Integer = prognozyOstateczne.Count - 1 To prognozyOstateczne.Count - Form1_Ma.liczbaprognoz Step -1

            If prognozyOstateczne(i) < min Then
                min = prognozyOstateczne(i)
            End If

        Next
        For i As Integer = prognozyOstateczne.Count - 1 To prognozyOstateczne.Count - Form1_Ma.liczbaprognoz Step -1

            If prognozyOstateczne(i) > max Then
                max = prognozyOstateczne(i)
            End If

        Next

        Wykres2.ChartAreas(0).AxisY.Minimum = min
        Wykres2.ChartAreas(0).AxisY.Maximum = max

        ' Labels with five decimals and square markers appear only for up to 20 forecasts.
        If Form1_Ma.liczbaprognoz <= 20 Then
            Wykres2.Series(0).IsValueShownAsLabel = True
            Wykres2.Series(0).LabelFormat = "N5"
            Wykres2.Series(0).MarkerStyle = MarkerStyle.Square
            Wykres2.Series(0).MarkerSize = 5

        Else
            Wykres2.Series(0).IsValueShownAsLabel = False
            Wykres2.Series(0).MarkerStyle = MarkerStyle.None
        End If
        Wykres2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(0).Color = Color.Red
        Wykres2.Series(0).Name = "y*t " + Form1_Ma.rzadregresji.ToString
        Wykres2.Series(0).BorderWidth = 2

        ' Starting at grid row 1 skips the coefficient row, so x runs over forecast positions 1 to
        ' liczbaprognoz.
        For i As Integer = 1 To DataGridView1.Rows.Count - 1
            Wykres2.Series(0).Points.AddXY(i, DataGridView1.Item(1, i).Value)
        Next

        Wykres2.Legends(0).Docking = Docking.Top

    End Sub

End Class
