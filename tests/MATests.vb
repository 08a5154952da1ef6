''' <summary>
''' The MA window, Form1_Ma, opened from the main window on the residuals of an AR fit.
''' </summary>
Public Class MATests
    ''' <summary>
    ''' Fits AR(1) on Seria(30) and opens the MA window; with a file given, resets the window and
    ''' loads it there instead of the residuals.
    ''' </summary>
    Private Shared Function OtworzMA(Optional ByVal sciezka As String = Nothing) As Form1_Ma
        ' Wpisz only queues answers, and the timer hands them out in order as dialogs open. The
        ' 30-point file goes to OtworzAR's file dialog and "1" goes to the AR window's order
        ' prompt, so both must be queued before the clicks.
        Wpisz(Plik(Seria(30)), "1")
        ' The AR fit has to exist before the main window's Button2 opens the MA window, because
        ' that window starts from the fit's residuals.
        Kliknij(ARTests.OtworzAR(), "Button1", "Button4")
        My.Forms.Form1.Button2.PerformClick()
        ' Uruchom gives each test a fresh set of My.Forms default instances, so this is the window
        ' that Button2 has just opened.
        Dim okno = My.Forms.Form1_Ma
        If sciezka IsNot Nothing Then
            ' The path is queued before Button2 is clicked, because Button2's file dialog dequeues
            ' its answer as soon as it appears.
            Wpisz(sciezka)
            Kliknij(okno, "Button5", "Button2")
        End If
        Return okno
    End Function

    <Fact>
    Public Sub Oblicz_dopasowuje_MA_bez_wyrazu_wolnego_a_drzewo_prognoz_powtarza_prognozy()
        Uruchom(Sub()
                    Dim okno = OtworzMA(Plik(Sinusoida(12, 0)))
                    ' Start refuses Anuluj (an empty answer) and order 0, and asks again.
                    Wpisz("", "0", "2")
                    ' The third queued answer, "2", is the order that Button4 then fits. The
                    ' coefficients are rounded to nine places because the least-squares fit
                    ' recovers 1 and -1 only up to floating-point error.
                    Kliknij(okno, "Button1", "Button1", "Button1", "Button4")
                    Assert.Equal({1.0, -1.0}, okno.MacierzOstateczna.Select(Function(x) Math.Round(x, 9)))
                    ' A second fit on the same window must return the same coefficients, so one
                    ' fit leaves nothing behind that changes the next.
                    Kliknij(okno, "Button4")
                    Assert.Equal({1.0, -1.0}, okno.MacierzOstateczna.Select(Function(x) Math.Round(x, 9)))
                    okno.NumericUpDown1.Value = 3
                    ' Sinusoida(12, 0) ends with -1.5 and 1.5, so y(t) = y(t-1) - y(t-2) continues
                    ' it. That gives 1.5 - (-1.5) = 3, then 3 - 1.5 = 1.5, then 1.5 - 3 = -1.5.
                    Assert.Equal({3.0, 1.5, -1.5}, WartosciKolumny(okno.DataGridView2, 1).Select(Function(x) Math.Round(CDbl(x), 9)))
                    Dim g = okno.DataGridView1
                    ' NaN points are mapped to Nothing so that they line up with the empty cells
                    ' of the grid's third-from-last column, which is read without its last row.
                    Assert.Equal(WartosciKolumny(g, g.ColumnCount - 3, 0, True), okno.Chart1.Series(0).Points.Select(Function(p) If(Double.IsNaN(p.YValues(0)), Nothing, CObj(p.YValues(0)))))
                    Kliknij(okno, "Button10")
                    Dim drzewo = My.Forms.Form2_Ma.DataGridView1
                    Assert.Equal(4, drzewo.ColumnCount)
                    ' Each cell holds text like "a1=…". Substring(1, 2) keeps "1=", and the number
                    ' after index 3 is rounded, so a value off by floating error still reads
                    ' "a1=1".
                    Assert.Equal({"a1=1", "a2=-1"}, {drzewo.Rows(0).Cells(2).Value, drzewo.Rows(0).Cells(3).Value}.Select(Function(x) "a" & CStr(x).Substring(1, 2) & Math.Round(CDbl(CStr(x).Substring(3)), 6)))
                    Assert.Equal(WartosciKolumny(okno.DataGridView2, 1), WartosciKolumny(drzewo, 1, 1))
                    ' Each tree row's two lagged values, weighted by a1 and a2, give that row's
                    ' forecast: 1·1.5 − 1·(−1.5) = 3 here, and 1·3 − 1·1.5 = 1.5 in the next row.
                    Assert.Equal({1.5, -1.5}, {drzewo.Rows(1).Cells(2).Value, drzewo.Rows(1).Cells(3).Value}.Select(Function(x) Math.Round(CDbl(x), 9)))
                    Assert.Equal({3.0, 1.5}, {drzewo.Rows(2).Cells(2).Value, drzewo.Rows(2).Cells(3).Value}.Select(Function(x) Math.Round(CDbl(x), 9)))
                    ' Komunikaty collects the text of every message box closed during the run, so
                    ' this covers the whole test.
                    Assert.DoesNotContain(Komunikaty, Function(k) k.StartsWith("Error"))
                End Sub)
    End Sub

    <Fact>
    Public Sub Oblicz_podaje_statystyki_MA_z_wierszy_dopasowanych()
        Uruchom(Sub()
                    Dim okno = OtworzMA(Plik("3", "5", "9", "10", "8", "9", "11", "10"))
                    Wpisz("1")
                    Kliknij(okno, "Button1", "Button4")
                    ' Porownanie rounds the difference to 12 places, so the single coefficient
                    ' must match 511/481 that closely.
                    Assert.Equal({511 / 481}, okno.MacierzOstateczna, New Porownanie(12))
                    ' MA(1) fits rows 1 to 7: seven equations, the first residual difference at row 2.
                    Dim s = okno.ListView1.Items.Cast(Of ListViewItem)().Select(Function(w) CDbl(w.SubItems(1).Text.Replace(" %", ""))).ToList()
                    Assert.Equal({1717 / 3367, 7, 1.5057549822377458, 2.4920867983367985, 2.413665185103275, 27.251058541488586}, s, New Porownanie(9))
                End Sub)
    End Sub

    <Fact>
    Public Sub Wklejenie_i_upuszczenie_wypelniaja_pierwsza_kolumne()
        Uruchom(Sub()
                    Dim okno = OtworzMA()
                    ' The queued ";" answers the separator prompt that the paste inside
                    ' WklejIUpusc opens.
                    Wpisz(";")
                    WklejIUpusc(okno.DataGridView1)
                End Sub)
    End Sub

    <Fact>
    Public Sub Roznicowanie_nawigacja_i_czyszczenie_w_oknie_MA()
        Uruchom(Sub()
                    Dim okno = OtworzMA(Plik("3", "5", "9", "10", "8", "9", "11", "10"))
                    Kliknij(okno, "Button12")
                    ' The first value is kept and each later one becomes the change from its
                    ' predecessor: 5−3 = 2, 9−5 = 4, 10−9 = 1, and so on to 10−11 = −1.
                    Assert.Equal({3.0, 2.0, 4.0, 1.0, -2.0, 1.0, 2.0, -1.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    ' A second click differences again. That is why Poziomy is called with level 2
                    ' below.
                    Kliknij(okno, "Button12")
                    Wpisz("1")
                    Kliknij(okno, "Button1", "Button4")
                    ' Forecasts of second differences go back to levels through the last two levels.
                    Dim szereg = {3.0, 5.0, 9.0, 10.0, 8.0, 9.0, 11.0, 10.0}
                    Dim tabela = okno.DataGridView2
                    ' With the last levels 11 and 10, the first level is f + 10 + (10 − 11) = f +
                    ' 9.
                    Assert.Equal(Poziomy(szereg, {CDbl(tabela.Rows(0).Cells(1).Value)}, 2)(0), CDbl(tabela.Rows(0).Cells(2).Value), 9)
                    okno.NumericUpDown1.Value = 2
                    ' With two forecasts, the second level builds on the first forecast level, not
                    ' on the data.
                    Assert.Equal(Poziomy(szereg, WartosciKolumny(tabela, 1).Cast(Of Double), 2), WartosciKolumny(tabela, 2).Cast(Of Double), New Porownanie(9))
                    Dim dane = okno.Wykres2.Series(0).Points
                    Kliknij(okno, "Button8")
                    ' After Button8 the chart's points run from x 1 to x 7. After Button11 the
                    ' first point moves to x 0.
                    Assert.Equal({1.0, 7.0}, {dane.First().XValue, dane.Last().XValue})
                    Kliknij(okno, "Button11")
                    Assert.Equal(0.0, dane.First().XValue)
                    okno.CheckBox1.Checked = True
                    Kliknij(okno, "Button5")
                    ' With CheckBox1 checked, the reset keeps eight values in the grid but empties
                    ' the statistics list.
                    Assert.Equal(8, WartosciKolumny(okno.DataGridView1, 0).Count)
                    Assert.Empty(okno.ListView1.Items)
                    ' A new file after a reset is differenced from its own values.
                    okno.CheckBox1.Checked = False
                    Wpisz(Plik("100", "110", "121"))
                    Kliknij(okno, "Button5", "Button2", "Button12")
                    ' 110 − 100 = 10 and 121 − 110 = 11, and the first value 100 is kept.
                    Assert.Equal({100.0, 10.0, 11.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                End Sub)
    End Sub

    <Fact>
    Public Sub Test_otwiera_serie_okna_MA_a_Zapisz_do_CSV_zapisuje_jego_dane()
        Uruchom(Sub()
                    Dim okno = OtworzMA()
                    Kliknij(okno, "Button14")
                    ' Button14 hands the test window the main window's AR residuals, not the MA
                    ' window's current series.
                    Assert.Equal(My.Forms.Form1.blad_ar, My.Forms.Test_ar.dane)
                    Wpisz("2")
                    Kliknij(okno, "Button1", "Button4")
                    Dim sciezka = NowyPlik()
                    Wpisz(sciezka)
                    ' The save path is queued before Button3, because the save dialog that
                    ' Form3_Autoreg's Button1 opens takes it from the queue.
                    Kliknij(okno, "Button3")
                    My.Forms.Form3_Autoreg.RadioButton5.Checked = True
                    Kliknij(My.Forms.Form3_Autoreg, "Button1")
                    Assert.Equal(okno.MacierzOstateczna.Select(Function(x) x.ToString()), IO.File.ReadAllLines(sciezka))
                    ' With order 2 there are two coefficients, written one per line.
                    Assert.Equal(2, IO.File.ReadAllLines(sciezka).Length)
                    ' "Tylko e" starts at the first fitted row, p = 2.
                    sciezka = NowyPlik()
                    Wpisz(sciezka)
                    Kliknij(okno, "Button3")
                    My.Forms.Form3_Autoreg.RadioButton3.Checked = True
                    Kliknij(My.Forms.Form3_Autoreg, "Button1")
                    Dim g = okno.DataGridView1
                    ' This is the same error column that the chart plots in the first test, here
                    ' read from row 2 and without its last row.
                    Assert.Equal(WartosciKolumny(g, g.ColumnCount - 3, 2, True).Select(Function(x) x.ToString()), IO.File.ReadAllLines(sciezka))
                End Sub)
    End Sub
End Class
