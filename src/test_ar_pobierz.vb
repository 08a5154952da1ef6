''' <summary>
''' The results of a detailed test, handed on by Test_ar's "Pobierz": one row per forecast horizon
''' with its final forecast, mean, largest and smallest error and MAE, then the MAPE and the overall
''' mean error.
''' </summary>
Public Class test_ar_pobierz
    Public bledy_prog As New List(Of Double)
    Public max_prog As New List(Of Double)
    Public mini_prog As New List(Of Double)
    Public mape_prog As New List(Of Double)
    Public progGen As New List(Of Double)
    Public MAPE As Double
    Public bladOgolny As Double

    Private Sub test_ar_pobierz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 0 To bledy_prog.Count - 1
            DataGridView1.Rows.Add(i + 1, If(i < progGen.Count, CObj(progGen(i)), Nothing), bledy_prog(i), max_prog(i), mini_prog(i), mape_prog(i))
        Next
        Label1.Text = "MAPE: " & MAPE.ToString
        Label2.Text = "Błąd ogólny: " & bladOgolny.ToString
    End Sub
End Class
