''' <summary>
''' Shows a list of error values in a grid and charts them against their mean. The caller fills
''' listabledow and tekst before the form loads. Load copies the list into the grid's first column,
''' plots each value as series 1 and a flat mean line as series 0, writes the mean to TextBox1 and
''' pads the Y axis around the plotted range. When grid rows are removed, the chart is rebuilt from
''' the remaining grid cells, not from the list.
''' </summary>
Public Class bladPrognozyAR
    ''' <summary>
    ''' Values to display; must be set before Load, which reads them only once.
    ''' </summary>
    Public listabledow As New List(Of Double)
    ''' <summary>
    ''' Appended to the form's caption on load.
    ''' </summary>
    Public tekst As String = ""
    Private Sub bladPrognozyAR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & tekst
        Dim srednia, max, min As Double
        For i As Integer = 0 To listabledow.Count - 1
            Me.DataGridView1.Rows.Add()
            Me.DataGridView1.Rows(i).Cells(0).Value = listabledow(i)
        Next
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N3"
        Wykres2.Series(1).Points.Clear()
        Wykres2.Series(1).Name = "błąd"
        Wykres2.Series(1).IsValueShownAsLabel = True
        Wykres2.Series(1).LabelFormat = "N7"
        Wykres2.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        Wykres2.Series(1).MarkerSize = 5
        Wykres2.Series(1).BorderWidth = 3
        srednia = 0
        ' Each point's X is its list index, so the error and mean lines share positions 0 to
        ' Count-1.
        For i As Integer = 0 To listabledow.Count - 1
            Wykres2.Series(1).Points.AddXY(i, listabledow(i))
            srednia = srednia + listabledow(i)
        Next
        ' With an empty list this is 0/0, which gives NaN.
        srednia = srednia / listabledow.Count
        TextBox1.Text = srednia.ToString
        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(0).Name = "średnia"

        Wykres2.Series(0).BorderWidth = 2
        ' Series 0 is a horizontal line at the mean, with one point per error value.
        For i As Integer = 0 To listabledow.Count - 1
            Wykres2.Series(0).Points.AddXY(i, srednia)
        Next

        ' Nothing is 0 for Double, so min and max start at zero and the range found below always
        ' includes zero, even when every value is positive.
        min = Nothing
        max = Nothing
        Dim s As Integer
            ' Scans every enabled series, so the mean line is included, though its points never
            ' fall outside the error values' range.
            For s = 0 To Wykres2.Series.Count - 1
                If (Wykres2.Series(s).Enabled = True) Then
                    For p As Integer = 0 To Wykres2.Series(s).Points.Count - 1
                        Dim value As Double = Wykres2.Series(s).Points(p).YValues(0)
                        If value < min Then
                            min = value
                        End If
                        If value > max Then
                            max = value
                        End If
                    Next
                End If
            Next
            ' Pads the axis by 10% of the range on each side. For values 0.2 and 0.5, the range is
            ' 0 to 0.5 and the axis runs from -0.05 to 0.55.
            Wykres2.ChartAreas(0).AxisY.Minimum = min - Math.Abs((max - min) * 0.1)
            Wykres2.ChartAreas(0).AxisY.Maximum = max + Math.Abs((max - min) * 0.1)
    End Sub

    ''' <summary>
    ''' Repeats the Load drawing after a row deletion, reading values from the grid's first column,
    ''' so the chart and mean follow the rows still shown.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N3"
        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(1).Points.Clear()
        Wykres2.Series(1).Name = "błąd"
        Wykres2.Series(1).IsValueShownAsLabel = True
        Wykres2.Series(1).LabelFormat = "N7"
        Wykres2.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        Wykres2.Series(1).MarkerSize = 5
        Wykres2.Series(1).BorderWidth = 3
        Dim srednia As Double = 0
        Dim min, max As Double
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Cell values are Object and are converted to Double implicitly here.
            Wykres2.Series(1).Points.AddXY(i, DataGridView1.Rows(i).Cells(0).Value)
            srednia = srednia + DataGridView1.Rows(i).Cells(0).Value
        Next
        srednia = srednia / DataGridView1.Rows.Count
        TextBox1.Text = srednia.ToString
        Wykres2.Series(0).Name = "średnia"
        Wykres2.Series(0).BorderWidth = 2
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Wykres2.Series(0).Points.AddXY(i, srednia)
        Next

        ' Same zero start as in Load, so the axis again always spans zero.
        min = Nothing
        max = Nothing
        Dim s As Integer
            For s = 0 To Wykres2.Series.Count - 1
                If (Wykres2.Series(s).Enabled = True) Then
                    For p As Integer = 0 To Wykres2.Series(s).Points.Count - 1
                        Dim value As Double = Wykres2.Series(s).Points(p).YValues(0)
                        If value < min Then
                            min = value
                        End If
                        If value > max Then
                            max = value
                        End If
                    Next
                End If
            Next
        Wykres2.ChartAreas(0).AxisY.Minimum = min - Math.Abs((max - min) * 0.1)
        Wykres2.ChartAreas(0).AxisY.Maximum = max + Math.Abs((max - min) * 0.1)
    End Sub
End Class
