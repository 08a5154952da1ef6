Public Class Form2
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form1.wyborZapisu(0)  ' brak zapisu
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each option sends a fixed code from 1 to 7 to wyborZapisu, and 0 is sent only by Anuluj. The
    ''' dialog closes only after a code is sent, so with no option checked it would stay open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' okreslenie co bedzie zapisywane !!!
        If RadioButton1.Checked = True Then
            Form1.wyborZapisu(1)  ' pelny zapis
            Me.Close()
        ElseIf RadioButton2.Checked = True Then
            Form1.wyborZapisu(2)  ' tylko prognozy AR
            Me.Close()
        ElseIf RadioButton3.Checked = True Then
            Form1.wyborZapisu(3)  ' tylko prognozy MA
            Me.Close()
        ElseIf RadioButton4.Checked = True Then
            Form1.wyborZapisu(4)  ' tylko prognozy ARMA
            Me.Close()
        ElseIf RadioButton5.Checked = True Then
            Form1.wyborZapisu(5)  ' tylko wspolczynniki ARMA
            Me.Close()
        ElseIf RadioButton6.Checked = True Then
            Form1.wyborZapisu(6)  ' tylko wspolczynniki dane - ARMA
            Me.Close()
        ElseIf RadioButton7.Checked = True Then
            Form1.wyborZapisu(7)  ' tylko wspolczynniki dane - AR
            Me.Close()
        End If

    End Sub
End Class
