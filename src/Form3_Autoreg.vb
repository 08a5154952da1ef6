''' <summary>
''' The export dialog of the AR and MA windows. It sends the code of the checked option to
''' wyborZapisu of the window that opened it (its owner): 1 the whole grid with the statistics, 2 y*,
''' 3 e, 4 the forecasts, 5 the coefficients; Anuluj sends 0.
''' </summary>
Public Class Form3_Autoreg
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim opcje As RadioButton() = {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5}
        CObj(Owner).wyborZapisu(Array.FindIndex(opcje, Function(opcja) opcja.Checked) + 1)
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CObj(Owner).wyborZapisu(0)  ' brak zapisu
        Me.Close()
    End Sub
End Class
