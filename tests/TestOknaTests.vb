''' <summary>
''' The test window, Test_ar, opened with "Test" from the AR window on its series.
''' </summary>
Public Class TestOknaTests
    ''' <summary>
    ''' Opens the test window on the series of the given file, transformed first with the AR
    ''' window's button when one is named.
    ''' </summary>
    Private Shared Function OtworzTest(ByVal sciezka As String, Optional ByVal przeksztalcenie As String = Nothing) As Test_ar
        Wpisz(sciezka)
        Dim ar = ARTests.OtworzAR()
        ' The transformation is applied on the AR window before Button14, so the test window
        ' receives the transformed series.
        If przeksztalcenie IsNot Nothing Then Kliknij(ar, przeksztalcenie)
        Kliknij(ar, "Button14")
        Return My.Forms.Test_ar
    End Function

    ''' <summary>
    ''' Runs the detailed test (sessions, forecasts, order) and waits for its end.
    ''' </summary>
    Private Shared Sub Testuj(ByVal okno As Test_ar, ByVal sesje As Integer, ByVal prognozy As Integer, ByVal rzad As Integer, Optional ByVal kroki As Boolean = False)
        okno.NumericUpDown2.Value = sesje
        okno.NumericUpDown1.Value = prognozy
        okno.NumericUpDown3.Value = rzad
        ' Both radio buttons are set explicitly, so a mode left over from an earlier run on the
        ' same window does not carry over.
        okno.RadioButton1.Checked = Not kroki
        okno.RadioButton2.Checked = kroki
        ' Komunikaty is cleared so that Czekaj waits for this run's "Test zakończony" message and
        ' not for one left from an earlier run. Czekaj pumps messages until the background worker
        ' reports that it has finished.
        Komunikaty.Clear()
        Kliknij(okno, "Button1")
        Czekaj(Function() Komunikaty.Any(Function(k) k.StartsWith("Test zakończony")))
    End Sub

    ''' <summary>
    ''' Runs the deep test (sessions, forecasts, orders from od to doRzedu) and waits for its end.
    ''' </summary>
    Private Shared Sub TestujGleboko(ByVal okno As Test_ar, ByVal sesje As Integer, ByVal prognozy As Integer, ByVal od As Integer, ByVal doRzedu As Integer)
        okno.NumericUpDown2.Value = sesje
        okno.NumericUpDown1.Value = prognozy
        okno.NumericUpDown4.Value = od
        okno.NumericUpDown5.Value = doRzedu
        ' As in Testuj, clearing first makes the wait end only when this deep test has finished.
        Komunikaty.Clear()
        Kliknij(okno, "Button4")
        Czekaj(Function() Komunikaty.Any(Function(k) k.StartsWith("Test zakończony")))
    End Sub

    <Fact>
    Public Sub Test_szczegolowy_odkłada_bloki_skokami_albo_krokami()
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Sinusoida(20)))
                    Testuj(okno, 3, 2, 2)
                    ' Three sessions of two forecasts cover rows 14 to 19, and the final forecasts
                    ' fall at 20 and 21, past the 20 data points. Those two rows therefore have no
                    ' actual value.
                    Assert.Equal({14, 15, 16, 17, 18, 19, 20, 21}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Integer))
                    Assert.Equal(okno.dane.Skip(14).Cast(Of Object).Concat({Nothing, Nothing}), WartosciKolumny(okno.DataGridView1, 1))
                    ' An AR(2) fit continues the sinusoid exactly: at t = 20, 10 + 3·cos(2π/3) =
                    ' 8.5, and at t = 21, 10 + 3·cos(7π) = 7.
                    Assert.Equal({8.5, 7.0}, WartosciKolumny(okno.DataGridView1, 2).Skip(6).Select(Function(x) Math.Round(CDbl(x), 9)))
                    Assert.Equal(3, okno.DataGridView3.Rows.Count)
                    Assert.Equal(2, okno.DataGridView4.Rows.Count)
                    ' Six equals 3 sessions × 2 forecasts, the rows that have an actual value.
                    Assert.Equal(6, CInt(okno.DataGridView2.Rows(0).Cells(0).Value))
                    Testuj(okno, 3, 2, 2, kroki:=True)
                    ' In step mode each session starts one point later, so the sessions cover
                    ' 17–18, 18–19 and 19–20, and the points overlap. Point 20 lies past the data,
                    ' so its actual value is Nothing.
                    Assert.Equal({17, 18, 18, 19, 19, 20}, WartosciKolumny(okno.DataGridView1, 0).Take(6).Cast(Of Integer))
                    Dim d = okno.dane
                    Assert.Equal({d(17), d(18), d(18), d(19), d(19), Nothing}, WartosciKolumny(okno.DataGridView1, 1).Take(6))
                    ' Since the sinusoid is fitted exactly, this column of the summary rounds to
                    ' zero.
                    Assert.Equal(0, Math.Round(CDbl(okno.DataGridView2.Rows(0).Cells(4).Value), 9))
                    ' With three forecasts a session's rows without an actual value come between
                    ' rows with one: the means of the actual values and their forecasts skip them.
                    Testuj(okno, 3, 3, 2, kroki:=True)
                    Dim zDanymi = okno.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(w) w.Cells(1).Value IsNot Nothing).ToList()
                    Assert.Equal(6, zDanymi.Count)
                    Assert.Equal(zDanymi.Average(Function(w) CDbl(w.Cells(1).Value)), CDbl(okno.DataGridView2.Rows(0).Cells(1).Value), 9)
                    Assert.Equal(zDanymi.Average(Function(w) CDbl(w.Cells(2).Value)), CDbl(okno.DataGridView2.Rows(0).Cells(2).Value), 9)
                End Sub)
        ' A session whose series is constant can't be fitted: its row shows NaN and the other
        ' sessions keep their own errors.
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Enumerable.Repeat("5", 10).Concat({"6", "4", "7", "5", "8", "6"}).ToArray()))
                    Testuj(okno, 3, 2, 1)
                    Dim sesje = okno.DataGridView3.Rows.Cast(Of DataGridViewRow)().Select(Function(w) CDbl(w.Cells(1).Value)).ToList()
                    ' The first four error cells pair up two by two with the second and third
                    ' sessions.
                    Dim bledy = WartosciKolumny(okno.DataGridView1, 3).Take(4).Cast(Of Double).ToList()
                    Assert.True(Double.IsNaN(sesje(0)))
                    Assert.Equal({(bledy(0) + bledy(1)) / 2, (bledy(2) + bledy(3)) / 2}, sesje.Skip(1), New Porownanie(9))
                End Sub)
        ' Each session's row: its mean error, the errors largest and smallest in absolute value and
        ' its own MAE, checked against an independent AR(1) fit of each session's data.
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Seria(24)))
                    Testuj(okno, 3, 2, 1)
                    Dim sesje = okno.DataGridView3.Rows.Cast(Of DataGridViewRow)().Select(Function(w) Enumerable.Range(1, 4).Select(Function(k) CDbl(w.Cells(k).Value)))
                    ' Both errors here are positive, so the mean equals the MAE, and the mean is
                    ' (1.3049 + 0.3615) / 2. In the second row both errors are negative, so the
                    ' MAE is minus the mean. In the third row the signs are mixed, so the MAE is
                    ' larger than |mean|.
                    Assert.Equal({0.8332066095, 1.3049152145, 0.3614980046, 0.8332066095}, sesje(0), New Porownanie(9))
                    Assert.Equal({-1.4700952241, -2.1849973692, -0.755193079, 1.4700952241}, sesje(1), New Porownanie(9))
                    Assert.Equal({0.9877488159, 2.7679642658, -0.7924666339, 1.7802154499}, sesje(2), New Porownanie(9))
                End Sub)
    End Sub

    <Fact>
    Public Sub Gleboki_test_liczy_bledy_co_MOD_ty_rzad()
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Sinusoida(20)))
                    TestujGleboko(okno, 2, 2, 1, 3)
                    Assert.Equal({1, 2, 3}, WartosciKolumny(okno.DataGridView5, 0).Cast(Of Integer))
                    ' Order 1 leaves an error, while order 2 fits the sinusoid exactly and rounds
                    ' to zero.
                    Assert.NotEqual(0, Math.Round(CDbl(okno.DataGridView5.Rows(0).Cells(1).Value), 9))
                    Assert.Equal(0, Math.Round(CDbl(okno.DataGridView5.Rows(1).Cells(1).Value), 9))
                    ' With the step set to 2, only orders divisible by 2 remain; of orders 1 to 3
                    ' that is just 2.
                    okno.NumericUpDown6.Value = 2
                    TestujGleboko(okno, 2, 2, 1, 3)
                    Assert.Equal({2}, WartosciKolumny(okno.DataGridView5, 0).Cast(Of Integer))
                End Sub)
        ' "Max e" is the largest absolute error over all three sessions, not the last one's.
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Seria(24)))
                    TestujGleboko(okno, 3, 2, 3, 4)
                    ' Orders 3 and 4 give two rows, one per order.
                    Assert.Equal({1.6243873854, 1.8365015719}, WartosciKolumny(okno.DataGridView5, 3).Cast(Of Double), New Porownanie(9))
                End Sub)
    End Sub

    <Fact>
    Public Sub Pokaz_wykres_rysuje_historie_prognozy_i_bledy_po_tescie()
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Seria(20)))
                    Kliknij(okno, "Button3")
                    ' Before any test has run, Button3 opens no chart window.
                    Assert.Empty(Application.OpenForms.OfType(Of Form4_ar)())
                    Testuj(okno, 1, 2, 2, kroki:=True)
                    Kliknij(okno, "Button3")
                    ' One session with two forecasts in step mode is refused. The text of that
                    ' refusal is the last message recorded.
                    Assert.Equal("Podczas analizy kroków, ilość prognoz nie może być większa od ilości sesji.", Komunikaty.Last())
                    Testuj(okno, 3, 2, 2)
                    Kliknij(okno, "Button3")
                    Dim serie = Application.OpenForms.OfType(Of Form4_ar)().Single().Wykres2.Series
                    ' Of the 20 points, the last five are the history drawn before the forecasts.
                    Dim historia = okno.dane.Skip(15).ToList()
                    Assert.Equal(historia, serie(2).Points.Select(Function(p) p.YValues(0)))
                    Assert.Equal(historia.Concat(okno.prognozyKoncowe), serie(1).Points.Select(Function(p) p.YValues(0)))
                    Dim mae = CDbl(okno.DataGridView4.Rows(1).Cells(4).Value)
                    ' The band's second point sits at x 6. It spans from the second final forecast
                    ' up to that forecast plus horizon 2's MAE, read from DataGridView4.
                    Assert.Equal({6.0, okno.prognozyKoncowe(1), okno.prognozyKoncowe(1) + mae}, {serie(0).Points(1).XValue, serie(0).Points(1).YValues(0), serie(0).Points(1).YValues(1)})
                End Sub)
    End Sub

    <Fact>
    Public Sub Wykres_prognozy_wraca_do_skali_oryginalnej_po_przeksztalceniu()
        ' All levels stay near 100 and above, so the log transform and the relative-change
        ' transform both remain defined.
        Dim poziomy = Enumerable.Range(0, 20).Select(Function(t) 100 + t + 3 * Math.Sin(t)).ToList()
        For Each przycisk In {"Button12", "Button15", "Button16"}
            ' Uruchom joins its thread before returning, so the three transformations run one
            ' after another, each with fresh windows.
            Uruchom(Sub()
                        Dim okno = OtworzTest(Plik(poziomy.Select(Function(x) x.ToString()).ToArray()), przycisk)
                        Testuj(okno, 2, 2, 1)
                        Kliknij(okno, "Button3")
                        Assert.Contains(Komunikaty, Function(k) k.StartsWith("Wykryto użycie"))
                        Dim wykres = Application.OpenForms.OfType(Of Form4_ar)().Single()
                        Assert.Equal(poziomy.Skip(15), wykres.dane, New Porownanie(9))
                        Dim f = okno.prognozyKoncowe(0)
                        Dim ostatni = poziomy.Last()
                        ' Button12 undoes a difference (last + f), Button15 a log difference
                        ' (last·e^f), and Button16 a relative change (last·(1 + f)).
                        Dim oczekiwana = If(przycisk = "Button12", ostatni + f, If(przycisk = "Button15", ostatni * Math.Exp(f), ostatni * (1 + f)))
                        Assert.Equal(oczekiwana, wykres.prognozy(0), 9)
                    End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Bledy_otwieraja_liste_bledow_horyzontu_a_usuniecie_przelicza_srednia()
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Seria(20)))
                    Testuj(okno, 3, 2, 2)
                    ' Clicking column 5 of horizon 1's row opens that horizon's list of errors.
                    Zdarzenie(okno.DataGridView4, "OnCellContentClick", New DataGridViewCellEventArgs(5, 0))
                    Dim lista = Application.OpenForms.OfType(Of bladPrognozyAR)().Single()
                    ' In jump mode each session fills two rows, so rows 0, 2 and 4 hold the
                    ' horizon-1 errors of the three sessions.
                    Dim bledy = {0, 2, 4}.Select(Function(w) CDbl(okno.DataGridView1.Rows(w).Cells(3).Value)).ToList()
                    Assert.Equal(bledy, WartosciKolumny(lista.DataGridView1, 0).Cast(Of Double))
                    Assert.Equal(bledy.Average(), CDbl(lista.TextBox1.Text), 9)
                    lista.DataGridView1.Rows.RemoveAt(0)
                    ' Removing a row recomputes the mean from the two errors that remain, and the
                    ' chart drops to two points.
                    Assert.Equal(bledy.Skip(1).Average(), CDbl(lista.TextBox1.Text), 9)
                    Assert.Equal(2, lista.Wykres2.Series(1).Points.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub Pobierz_pokazuje_wyniki_testu()
        Uruchom(Sub()
                    Dim okno = OtworzTest(Plik(Seria(20)))
                    Testuj(okno, 3, 2, 2)
                    Kliknij(okno, "Button2")
                    Dim wyniki = My.Forms.test_ar_pobierz
                    ' The results window lists the final forecasts in column 1 and copies
                    ' DataGridView4's column 4 into column 5.
                    Assert.Equal(okno.prognozyKoncowe.Cast(Of Object), WartosciKolumny(wyniki.DataGridView1, 1))
                    Assert.Equal(WartosciKolumny(okno.DataGridView4, 4), WartosciKolumny(wyniki.DataGridView1, 5))
                    Assert.Equal("MAPE: " & okno.DataGridView2.Rows(0).Cells(6).Value.ToString(), wyniki.Label1.Text)
                    Assert.Equal("Błąd ogólny: " & okno.DataGridView2.Rows(0).Cells(3).Value.ToString(), wyniki.Label2.Text)
                End Sub)
    End Sub
End Class
