''' <summary>
''' Computes autoregressive forecasts from the coefficients and observed series held on
''' Form1_Autoreg, then shows them in a table and a line chart. On load, the observed values seed a
''' list. Each forecast is the constant coefficient plus each lag coefficient times the matching
''' latest list value, and it is appended so later steps build on earlier forecasts. Row 0 of the
''' grid lists the coefficients and each later row holds one forecast with its lag inputs.
''' tworz_wykres then plots the forecast column, scaling the Y axis to the forecasts alone.
''' </summary>
Public Class Form2_Autoreg

    ''' <summary>
    ''' Read when the form is created, so Form1_Autoreg's grid must already hold the data; it equals
    ''' the number of values read below, e.g. 10 rows gives 9 values and forecasts numbered 10, 11
    ''' and so on.
    ''' </summary>
    Dim kontroler As Integer = Form1_Autoreg.DataGridView1.Rows.Count - 1

    Dim prognozyOstateczne As New List(Of Double)

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Dim i, j As Integer
            ' rzadregresji counts the constant a0 too, so 3 gives numer, prognoza, yt-1 and yt-2.
            Me.DataGridView1.ColumnCount = 2 + Form1_Autoreg.rzadregresji - 1
            DataGridView1.Columns(0).Name = "numer"
            DataGridView1.Columns(1).Name = "prognoza"

            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 100

            For j = 2 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(j).Name = "yt-" + (j - 1).ToString
            Next

            ' The last source row is left out, matching kontroler.
            For j = 0 To Form1_Autoreg.DataGridView1.Rows.Count - 2 ' wybor wartosci prognozy
                prognozyOstateczne.Add(CDbl(Form1_Autoreg.DataGridView1.Rows.Item(j).Cells(0).Value))
            Next

            DataGridView1.Rows.Clear()

            DataGridView1.Rows.Add()
            DataGridView1.Rows(0).Cells(0).Value = "Współczynniki"

            For j = 1 To DataGridView1.Columns.Count - 1
                ' Column j shows coefficient a(j-1), so a0 sits under prognoza.
                DataGridView1.Rows(0).Cells(j).Value = "a" + (j - 1).ToString + "=" + Form1_Autoreg.MacierzOstateczna(j - 1).ToString
                DataGridView1.Rows(0).Cells(j).Style.BackColor = Color.YellowGreen
            Next

            For i = 1 To Form1_Autoreg.liczbaprognoz
                DataGridView1.Rows.Add()
                Dim wartosc As Double
                Me.DataGridView1.Rows(i).Cells(0).Value = kontroler + i
                wartosc = Form1_Autoreg.MacierzOstateczna(0)
                For j = 1 To Form1_Autoreg.rzadregresji - 1
                    ' With rzadregresji 3 and a list ending 5, 7: wartosc = a0 + a1*7 + a2*5;
                    ' fewer values than lags makes the index negative and throws.
                    wartosc = wartosc + Form1_Autoreg.MacierzOstateczna(j) * prognozyOstateczne(prognozyOstateczne.Count - j)
                    Me.DataGridView1.Rows(i).Cells(1 + j).Value = prognozyOstateczne(prognozyOstateczne.Count - j)
                Next
                Me.DataGridView1.Rows(i).Cells(1).Value = wartosc
                Me.DataGridView1.Rows(i).Cells(1).Style.BackColor = Color.LightBlue
                ' Appending makes this forecast the lag-1 input for the next row.
                prognozyOstateczne.Add(wartosc)

            Next

            ' Shades lag cells that hold forecasts rather than data: row i has i-1 earlier
            ' forecasts, and once i reaches rzadregresji every lag is one.
            For i = 1 To Me.DataGridView1.Rows.Count - 1
                If i < Form1_Autoreg.rzadregresji Then
                    For j = 1 To i - 1
                        Me.DataGridView1.Rows(i).Cells(j + 1).Style.BackColor = Color.LightCoral
                    Next
                Else
                    For j = 1 To DataGridView1.Columns.Count - 2
                        Me.DataGridView1.Rows(i).Cells(j + 1).Style.BackColor = Color.LightCoral
                    Next
                End If
            Next

            tworz_wykres(0, 0)


        Catch ex As Exception
            ' Any failure skips the rest of the setup, including the chart.
            MsgBox("Error: " + ex.Message)
        End Try

    End Sub


    Private Sub tworz_wykres(ByVal wartosc As Integer, ByVal wartosc2 As Integer)

        If Me.DataGridView1.Rows.Count > 2 Then

            Dim j As Integer

            Dim minY As Double = 0
            Dim maxY As Double = 0

            minY = prognozyOstateczne(prognozyOstateczne.Count - 1) ' wybor min i max
            maxY = prognozyOstateczne(prognozyOstateczne.Count - 1) ' wybor min i max

            ' Only the last liczbaprognoz entries, the forecasts, set the axis range; observed
            ' values are ignored.
            For j = prognozyOstateczne.Count - 1 To prognozyOstateczne.Count - Form1_Autoreg.liczbaprognoz Step -1
                If (prognozyOstateczne(j) < minY) Then
                    minY = prognozyOstateczne(j)
                End If
            Next

            For j = prognozyOstateczne.Count - 1 To prognozyOstateczne.Count - Form1_Autoreg.liczbaprognoz Step -1
                If (prognozyOstateczne(j) > maxY) Then
                    maxY = prognozyOstateczne(j)
                End If
            Next

            Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
            Wykres2.ChartAreas(0).AxisY.Minimum = minY
            Wykres2.ChartAreas(0).AxisY.Maximum = maxY

            ' Point labels and markers are shown only for 20 forecasts or fewer.
            If Form1_Autoreg.liczbaprognoz <= 20 Then
                Wykres2.Series(0).IsValueShownAsLabel = True
                Wykres2.Series(0).LabelFormat = "N5"
                Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                Wykres2.Series(0).MarkerSize = 5
            Else
                Wykres2.Series(0).IsValueShownAsLabel = False
                Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            End If

            Wykres2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Wykres2.Series(0).Points.Clear()
            Wykres2.Series(0).Color = Color.Red
            Wykres2.Series(0).Name = "y*t " + (Form1_Autoreg.rzadregresji - 1).ToString
            Wykres2.Series(0).BorderWidth = 2

            For j = 1 To Me.DataGridView1.Rows.Count - 1
                ' X is the forecast step and Y is the prognoza cell of that row.
                Me.Wykres2.Series(0).Points.AddXY(j, Me.DataGridView1.Item(1, j).Value)
            Next
            Me.Wykres2.Legends(0).Docking = DataVisualization.Charting.Docking.Top

        End If

    End Sub


End Class
