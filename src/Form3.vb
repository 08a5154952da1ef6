''' <summary>
''' The ARMA chart of the main window: its series at x = 0 … n-1, then the ARMA forecasts of its
''' table at x = n, n+1, …, the last entries of Prog_arima, one per table row.
''' </summary>
Public Class Form3
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim n As Integer = Form1.dane_podst.Count
        Dim prognozy As List(Of Double) = Form1.Prog_arima.Skip(Form1.Prog_arima.Count - Form1.DataGridView1.Rows.Count).ToList()
        For i As Integer = 0 To n - 1
            Wykres2.Series(0).Points.AddXY(i, Form1.dane_podst(i))
        Next
        For i As Integer = 0 To prognozy.Count - 1
            Wykres2.Series(1).Points.AddXY(n + i, prognozy(i))
        Next
        Dim wszystkie As List(Of Double) = Form1.dane_podst.Concat(prognozy).ToList()
        Wykres2.ChartAreas(0).AxisY.Minimum = wszystkie.Min()
        Wykres2.ChartAreas(0).AxisY.Maximum = wszystkie.Max()
    End Sub
End Class
