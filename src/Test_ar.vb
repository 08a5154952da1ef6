''' <summary>
''' Backtests an autoregressive model with an intercept on the series in dane and reports its
''' forecast errors. A detailed test (Button1, BackgroundWorker2) holds back the tail of the series.
''' For each session it fits the model by least squares on the data before that session, forecasts a
''' fixed number of steps recursively, and then appends held-back values before the next session; a
''' last fit on the whole series gives the forward forecasts in prognozyKoncowe. Every fit builds
''' the normal equations, factors them with ludist and inverts them column by column with lusolve.
''' dodajAnalizy then turns the paired actual and forecast values into error tables, which Button2,
''' Button3 and the error-grid buttons pass to other forms. A separate scan (Button4,
''' BackgroundWorker1) repeats the session test over a range of orders and writes one row of error
''' figures per order.
''' </summary>
Public Class Test_ar
    ''' <summary>
    ''' The full input series, read by both workers. Load shows its length, so it must be filled
    ''' before the form is first shown.
    ''' </summary>
    Public dane As New List(Of Double)
    ''' <summary>
    ''' Working training series. Each run copies dane into it, cuts off the held-back values and
    ''' then grows it session by session, so during a session it holds the data known at that
    ''' session's forecast origin.
    ''' </summary>
    Public dane_przededycja As New List(Of Double)
    ''' <summary>
    ''' One list of held-back actual values per session, in session order; dodajAnalizy pairs entry
    ''' (i)(j) with prognozy1(i)(j).
    ''' </summary>
    Dim dane_pozabierane As New List(Of List(Of Double))
    ''' <summary>
    ''' One list of forecasts per session of the detailed test, kept in session order so that
    ''' dodajAnalizy can index it together with dane_pozabierane.
    ''' </summary>
    Dim prognozy1 As New List(Of List(Of Double))
    Dim prognozyOtrzymane As New List(Of Double)
    Dim wylaczonedane As New List(Of Double)
    ''' <summary>
    ''' Coefficients of the latest successful fit: the intercept first, then lags 1 to p. It is
    ''' cleared at the start of each fit.
    ''' </summary>
    Public MacierzOstateczna As New List(Of Double)
    ''' <summary>
    ''' Series read by the recursive forecast: the training values followed by each forecast as it
    ''' is made, so later steps read earlier forecasts as their lags.
    ''' </summary>
    Dim prognozyOstateczne As New List(Of Double)
    ''' <summary>
    ''' Overall mean absolute percentage error from the last dodajAnalizy call, passed on by
    ''' Button2.
    ''' </summary>
    Dim mape As Double
    ''' <summary>
    ''' Set when a worker starts; the completion handlers show the elapsed minutes measured from it.
    ''' </summary>
    Dim startTime As DateTime = Nothing
    ''' <summary>
    ''' One list per forecast step. dodajAnalizy fills it with that step's error from every session,
    ''' and a click on a DataGridView4 row hands the matching list to the error window.
    ''' </summary>
    Dim listaBledow As New List(Of List(Of Double))
    ''' <summary>
    ''' Forecasts past the end of the series, made by the final fit on all data.
    ''' </summary>
    Public prognozyKoncowe As New List(Of Double)
    ''' <summary>
    ''' Smallest pivot or diagonal magnitude that ludist and lusolve accept before they report
    ''' failure.
    ''' </summary>
    Const eps As Double = 0.000000000001
    ''' <summary>
    ''' Messages shown, one per box, after the order scan completes.
    ''' </summary>
    Dim listaOperacji As New List(Of String)

    Private Sub Test_ar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load fires on first show, so dane must already hold the series at that point.
        Label2.Text = dane.Count.ToString

    End Sub

    ''' <summary>
    ''' Starts the detailed test. listaBledow gets one empty list per forecast step before the
    ''' worker runs, because dodajAnalizy indexes it by step and only appends to it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        startTime = DateTime.Now

        blokadaON()

        listaBledow.Clear()

        For l = 0 To CType(NumericUpDown1.Value - 1, Integer)
            Dim bledy As New List(Of Double)
            listaBledow.Add(bledy)
        Next

        BackgroundWorker2.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so every grid and progress bar change goes through Invoke. It
    ''' splits the series into training and held-back parts and runs one fit-and-forecast pass per
    ''' session while moving the forecast origin forward. It then fits once on the full series for
    ''' the forward forecasts.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        ' Invoke on any control runs the delegate on the UI thread, which is why
        ' ProgressBar1.Invoke can also clear DataGridView1.
        ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Value = 0))
        ProgressBar1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows.Clear()))

        ' Every per-run list is reset so that a repeated test does not mix in earlier results.
        dane_przededycja.Clear()
        dane_pozabierane.Clear()
        prognozy1.Clear()
        prognozyOtrzymane.Clear()
        wylaczonedane.Clear()

        Dim suma As Double
        For i = 0 To dane.Count - 1
            dane_przededycja.Add(dane(i))
        Next
        ' Sessions S, forecast steps H and order p come from the spin boxes; blokadaON keeps them
        ' fixed while this runs.
        Dim ilosc_sesji As Integer = NumericUpDown2.Value
        Dim iloscprognoz As Integer = NumericUpDown1.Value
        Dim rzad_regresji As Integer = NumericUpDown3.Value

        ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Maximum = ilosc_sesji))

        ' Jump mode holds back S blocks of H consecutive values from the end. Session i, step j
        ' reads index Count-1-(S-1-i)*H-(H-1-j). With 20 values, S = 2 and H = 3, session 0 gets
        ' indices 14 to 16 and session 1 gets 17 to 19, and the removal loop then drops those 6
        ' values.
        If RadioButton1.Checked Then
            For i = 0 To ilosc_sesji - 1
                Dim lista_tymczasowa As New List(Of Double)
                For j = 0 To iloscprognoz - 1
                    lista_tymczasowa.Add(dane_przededycja(dane_przededycja.Count - 1 - ((ilosc_sesji - 1 - i) * iloscprognoz) - ((iloscprognoz - 1 - j))))
                Next
                dane_pozabierane.Add(lista_tymczasowa)
            Next
            For k = 0 To iloscprognoz * ilosc_sesji - 1
                dane_przededycja.RemoveAt(dane_przededycja.Count - 1)
            Next

        ElseIf RadioButton2.Checked Then

            ' Step mode holds back only the last S values. Session i gets the values from index
            ' Count-S+i onward, at most H of them, so the windows overlap. The If keeps j at or
            ' below S-1-i. With 20 values, S = 3 and H = 2, the sessions get indices 17-18, 18-19
            ' and 19 alone, and then S values are removed.
            For i = 0 To ilosc_sesji - 1
                Dim lista_tymczasowa As New List(Of Double)
                For j = 0 To iloscprognoz - 1
                    If Not dane_przededycja.Count < dane_przededycja.Count - ((ilosc_sesji - 1 - i) - (j)) Then
                        lista_tymczasowa.Add(dane_przededycja(dane_przededycja.Count - 1 - ((ilosc_sesji - 1 - i) - (j))))
                    End If
                Next
                dane_pozabierane.Add(lista_tymczasowa)
            Next

            For k = 0 To ilosc_sesji - 1
                dane_przededycja.RemoveAt(dane_przededycja.Count - 1)
            Next

        End If


        ' Each pass refits on the current training data. iloscprognoz and rzad_regresji are
        ' re-read because the order is incremented further down for the solver.
        For k = 0 To ilosc_sesji - 1
            iloscprognoz = NumericUpDown1.Value

            rzad_regresji = NumericUpDown3.Value
            prognozyOstateczne.Clear()
            Dim macierzNormalna(rzad_regresji, rzad_regresji) As Double
            Dim wyrazyWolne(rzad_regresji) As Double

            MacierzOstateczna.Clear()

            Dim ilosc As Integer
            ilosc = 0
            ' ilosc ends equal to the training length n.
            For i = 0 To dane_przededycja.Count - 1
                ilosc = ilosc + 1
            Next
            'Tworzymy pierwszy wiersz macierzy konstrukcyjnej
            suma = 0
            ' Least squares uses only t = p to n-1, where all p lags exist, so there are n - p
            ' equations. This sum of x(t) over those t becomes wyrazyWolne(0).
            For i = rzad_regresji To (dane_przededycja.Count - 1)
                suma = suma + dane_przededycja(i)
            Next

            'tworzymy wyrazy wolne równań
            wyrazyWolne(0) = suma
            ' Entry (0,0) is the sum of the intercept column, that is, the count of equations.
            ' With n = 10 and p = 2 it is 8, for t = 2 to 9.
            macierzNormalna(0, 0) = ilosc - rzad_regresji

            'Definiujemy od razu macierz oznaczająca równania 1. stopnia rzędu 0
            Dim opoznienia = New Dictionary(Of Integer, List(Of Double))

            ' Row and column 0 get the sum of x(t-i) over the same t. lista holds x(0) to
            ' x(n-1-i), so starting the sum at p-i picks x(p-i) to x(n-1-i). opoznienia(i) keeps
            ' the same values for the cross products below.
            For i = 1 To rzad_regresji
                suma = 0
                Dim lista As New List(Of Double)
                opoznienia.Add(i, New List(Of Double))
                For j = i To (dane_przededycja.Count - 1)
                    lista.Add(dane_przededycja(j - i))
                    opoznienia(i).Add(dane_przededycja(j - i))
                Next
                For j = rzad_regresji - i To (lista.Count - 1)
                    suma = suma + lista(j)
                Next
                macierzNormalna(i, 0) = suma
                macierzNormalna(0, i) = suma


            Next

            'tworzymy pozostale wiersze
            Dim licznik As Integer
            licznik = 1
            ' The diagonal entries are the sums of squares of each lag over t = p to n-1, with the
            ' same start offset p-i into lista.
            For i = 1 To rzad_regresji
                suma = 0
                Dim lista As New List(Of Double)
                For j = i To (dane_przededycja.Count - 1)
                    lista.Add(dane_przededycja(j - i))
                Next

                For j = rzad_regresji - i To (lista.Count - 1)
                    suma = suma + Math.Pow(lista(j), 2)
                Next
                macierzNormalna(licznik, licznik) = suma
                licznik = licznik + 1
            Next


            'tworzymy wyrazy wolne
            licznik = 1
            ' Right-hand side entry i is the sum of x(t)*x(t-i). For p = 2 the rows are [n-2, sum
            ' x(t-1), sum x(t-2)], [sum x(t-1), sum x(t-1)^2, sum x(t-1)x(t-2)] and [sum x(t-2),
            ' sum x(t-1)x(t-2), sum x(t-2)^2], matching the right side (sum x(t), sum x(t)x(t-1),
            ' sum x(t)x(t-2)).
            For i = 1 To rzad_regresji
                suma = 0
                For j = rzad_regresji To (dane_przededycja.Count - 1)
                    suma = suma + dane_przededycja(j) * dane_przededycja(j - licznik)
                Next
                wyrazyWolne(licznik) = suma
                licznik = licznik + 1
            Next

            ' Each lag list starts at x(0) and holds x(t - i) for t = i..n-1. Dropping its first p
            ' - i items aligns every list so that position s holds x(s + p - i), that is x(t - i)
            ' for t = s + p. opoznienia(p) is already aligned and is left as it is.
            For i = 1 To rzad_regresji - 1
                opoznienia(i).RemoveRange(0, (rzad_regresji - i))
            Next

            ' Fills the off-diagonal lag pairs a < b, with a = p-j and b = a+l, writing both
            ' symmetric entries at once. For p = 3, j = 1 gives pair (2,3) and j = 2 gives (1,2)
            ' and (1,3); j = 0 adds nothing. Each sum runs over the n - p aligned positions.
            For j = 0 To rzad_regresji - 1
                For l = 1 To j
                    suma = 0
                    For s = 0 To dane_przededycja.Count - 1 - rzad_regresji
                        suma = suma + (opoznienia(rzad_regresji - j)(s) * opoznienia(l + rzad_regresji - j)(s))
                    Next
                    macierzNormalna(l + rzad_regresji - j, rzad_regresji - j) = suma
                    macierzNormalna(rzad_regresji - j, l + rzad_regresji - j) = suma
                Next
            Next


            rzad_regresji = rzad_regresji + 1
            ' rzad_regresji now equals the system size p + 1. The inclusive bounds make odwrotna
            ' one row and one column larger than the solver uses.
            Dim odwrotna(rzad_regresji, rzad_regresji) As Double


            Dim tmp_flag As Integer

            ' If factorisation or any column solve fails, this session adds no forecasts and no
            ' grid rows; its entry in prognozy1 holds NaN, so the sessions stay paired.
            If ludist(rzad_regresji, macierzNormalna) = 1 Then
                ' odwrotna starts as the identity. lusolve turns column j into the solution of A x
                ' = e_j, so once all columns are solved it holds the inverse.
                For j = 0 To rzad_regresji
                    For i = 0 To rzad_regresji
                        odwrotna(j, i) = 0
                    Next
                    odwrotna(j, j) = 1
                Next

                tmp_flag = 1
                ' Only the first p + 1 columns are solved. The extra row and column of odwrotna
                ' keep their identity entries and are not read.
                For j = 0 To rzad_regresji - 1
                    If (lusolve(j, rzad_regresji, macierzNormalna, odwrotna) = 0) Then
                        tmp_flag = 0
                        Exit For
                    End If

                Next

            Else

                'ERROR
                tmp_flag = 0
            End If


            'Wyznaczanie kolejnej prognozy
            If tmp_flag = 1 Then

                Dim wspolczynniki(rzad_regresji) As Double


                ' The loop reads odwrotna(i, j), which is the transpose of the inverse. This still
                ' gives inverse times wyrazyWolne because the normal matrix is symmetric, so its
                ' inverse is symmetric too. wspolczynniki(0) is the intercept and wspolczynniki(i) is
                ' the weight of lag i.
                For j = 0 To rzad_regresji - 1
                    suma = 0
                    For i = 0 To rzad_regresji - 1
                        suma = suma + odwrotna(i, j) * wyrazyWolne(i)
                    Next
                    wspolczynniki(j) = suma
                    MacierzOstateczna.Add(suma)
                Next

                ' Seeding with the training data lets step 1 read real lags. With p = 2 and 10
                ' training values, step 1 uses x(9) and x(8), and step 2 uses step 1's forecast
                ' and x(9).
                For i = 0 To dane_przededycja.Count - 1
                    prognozyOstateczne.Add(dane_przededycja(i))
                Next

                Dim prognozy As New List(Of Double)

                'dane ostateczne
                If RadioButton1.Checked Then
                    For ii = 0 To iloscprognoz - 1

                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows.Add()))

                        ' Column 0 is the position of the forecast point in dane, because the
                        ' training data fill indices 0 to ilosc-1. In the jump example above,
                        ' session 0 has 14 training values, so its rows are 14, 15 and 16, the
                        ' indices of its held-back values.
                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = ilosc + ii))

                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = dane_pozabierane(k)(ii)))


                        ' This local Double hides the field prognozy1 only inside the loop body;
                        ' the Add after the loop reaches the field list.
                        Dim prognozy1 As Double

                        'liczenie prognozy
                        prognozy1 = wspolczynniki(0)
                        ' rzad_regresji is p + 1 here, so i runs over lags 1 to p, and Count - i
                        ' is lag i of the next point.
                        For i = 1 To rzad_regresji - 1
                            prognozy1 = prognozy1 + wspolczynniki(i) * prognozyOstateczne(prognozyOstateczne.Count - i)
                        Next

                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = prognozy1))

                        prognozyOstateczne.Add(prognozy1)
                        prognozy.Add(prognozy1)

                    Next
                ElseIf RadioButton2.Checked Then
                    For ii = 0 To iloscprognoz - 1
                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows.Add()))
                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = dane_przededycja.Count + ii))

                        ' Later step-mode sessions have fewer actual values than steps. Their
                        ' extra rows keep an empty actual cell, which dodajAnalizy skips.
                        If dane_pozabierane(k).Count - 1 >= ii Then
                            DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = dane_pozabierane(k)(ii)))
                        End If

                        Dim prognozy1 As Double

                        'liczenie prognozy
                        prognozy1 = wspolczynniki(0)
                        For i = 1 To rzad_regresji - 1
                            prognozy1 = prognozy1 + wspolczynniki(i) * prognozyOstateczne(prognozyOstateczne.Count - i)
                        Next

                        DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = prognozy1))

                        prognozyOstateczne.Add(prognozy1)
                        prognozy.Add(prognozy1)

                    Next

                End If
                prognozy1.Add(prognozy)

            Else
                prognozy1.Add(Enumerable.Repeat(Double.NaN, iloscprognoz).ToList())
            End If

            ' The bar shows the index of the finished session. It reaches S - 1 here and S after
            ' the final fit.
            ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Value = k))

            ' Moves the forecast origin. Jump mode appends the whole block and step mode only its
            ' first value, so the next step-mode session starts one point later. In both modes,
            ' after the last session the training data again equal dane.
            If RadioButton1.Checked Then
                For o = 0 To dane_pozabierane(k).Count - 1
                    dane_przededycja.Add(dane_pozabierane(k)(o))
                Next
            ElseIf RadioButton2.Checked Then
                dane_przededycja.Add(dane_pozabierane(k)(0))
            End If

        Next

        'prognoza ostateczna na wszystkich danych
        For k = 0 To 0
            iloscprognoz = NumericUpDown1.Value

            rzad_regresji = NumericUpDown3.Value
            prognozyOstateczne.Clear()
            Dim macierzNormalna(rzad_regresji, rzad_regresji) As Double
            Dim wyrazyWolne(rzad_regresji) As Double

            MacierzOstateczna.Clear()

            Dim ilosc As Integer
            ilosc = 0
            For i = 0 To dane_przededycja.Count - 1
                ilosc = ilosc + 1
            Next
            'Tworzymy pierwszy wiersz macierzy konstrukcyjnej
            suma = 0
            For i = rzad_regresji To (dane_przededycja.Count - 1)
                suma = suma + dane_przededycja(i)
            Next

            'tworzymy wyrazy wolne równań
            wyrazyWolne(0) = suma
            macierzNormalna(0, 0) = ilosc - rzad_regresji

            Dim opoznienia = New Dictionary(Of Integer, List(Of Double))

            For i = 1 To rzad_regresji
                suma = 0
                Dim lista As New List(Of Double)
                opoznienia.Add(i, New List(Of Double))
                For j = i To (dane_przededycja.Count - 1)
                    lista.Add(dane_przededycja(j - i))
                    opoznienia(i).Add(dane_przededycja(j - i))
                Next
                For j = rzad_regresji - i To (lista.Count - 1)
                    suma = suma + lista(j)
                Next
                macierzNormalna(i, 0) = suma
                macierzNormalna(0, i) = suma
            Next

            'tworzymy pozostale wiersze
            Dim licznik As Integer
            licznik = 1
            For i = 1 To rzad_regresji
                suma = 0
                Dim lista As New List(Of Double)
                For j = i To (dane_przededycja.Count - 1)
                    lista.Add(dane_przededycja(j - i))
                Next

                For j = rzad_regresji - i To (lista.Count - 1)
                    suma = suma + Math.Pow(lista(j), 2)
                Next
                macierzNormalna(licznik, licznik) = suma
                licznik = licznik + 1
            Next

            'tworzymy wyrazy wolne
            licznik = 1
            For i = 1 To rzad_regresji
                suma = 0
                For j = rzad_regresji To (dane_przededycja.Count - 1)
                    suma = suma + dane_przededycja(j) * dane_przededycja(j - licznik)
                Next
                wyrazyWolne(licznik) = suma
                licznik = licznik + 1
            Next

            For i = 1 To rzad_regresji - 1
                opoznienia(i).RemoveRange(0, (rzad_regresji - i))
            Next

            For j = 0 To rzad_regresji - 1
                For l = 1 To j
                    suma = 0
                    For s = 0 To dane_przededycja.Count - 1 - rzad_regresji
                        suma = suma + (opoznienia(rzad_regresji - j)(s) * opoznienia(l + rzad_regresji - j)(s))
                    Next
                    macierzNormalna(l + rzad_regresji - j, rzad_regresji - j) = suma
                    macierzNormalna(rzad_regresji - j, l + rzad_regresji - j) = suma
                Next
            Next

            rzad_regresji = rzad_regresji + 1
            Dim odwrotna(rzad_regresji, rzad_regresji) As Double

            Dim tmp_flag As Integer

            If ludist(rzad_regresji, macierzNormalna) = 1 Then
                For j = 0 To rzad_regresji
                    For i = 0 To rzad_regresji
                        odwrotna(j, i) = 0
                    Next
                    odwrotna(j, j) = 1
                Next

                tmp_flag = 1
                For j = 0 To rzad_regresji - 1
                    If (lusolve(j, rzad_regresji, macierzNormalna, odwrotna) = 0) Then
                        tmp_flag = 0
                        Exit For
                    End If
                Next

            Else

                'ERROR
                tmp_flag = 0
            End If

            If tmp_flag = 1 Then

                Dim wspolczynniki(rzad_regresji) As Double

                For j = 0 To rzad_regresji - 1
                    suma = 0
                    For i = 0 To rzad_regresji - 1
                        suma = suma + odwrotna(i, j) * wyrazyWolne(i)
                    Next
                    wspolczynniki(j) = suma
                    MacierzOstateczna.Add(suma)
                Next

                For i = 0 To dane_przededycja.Count - 1
                    prognozyOstateczne.Add(dane_przededycja(i))
                Next

                ' Cleared only when this fit succeeds, so a failed final fit leaves the list from
                ' an earlier run in place.
                prognozyKoncowe.Clear()

                For ii = 0 To iloscprognoz - 1
                    DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows.Add()))
                    ' No actual value is written for these rows, so dodajAnalizy leaves them out
                    ' of every metric.
                    DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = ilosc + ii))

                    Dim prognozy1 As Double

                    'liczenie prognozy
                    prognozy1 = wspolczynniki(0)
                    For i = 1 To rzad_regresji - 1
                        prognozy1 = prognozy1 + wspolczynniki(i) * prognozyOstateczne(prognozyOstateczne.Count - i)
                    Next

                    DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = prognozy1))
                    DataGridView1.Invoke(New InvokeDelegate(Sub() DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Style.BackColor = Color.YellowGreen))

                    prognozyOstateczne.Add(prognozy1)
                    prognozyKoncowe.Add(prognozy1)
                Next

            End If

            ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Value = ilosc_sesji))

            For o = 0 To dane_pozabierane(k).Count - 1
                dane_przededycja.Add(dane_pozabierane(k)(o))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker ends, so controls are used directly here.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' A worker that failed leaves partial results: its error is shown instead of them.
        If e.Error IsNot Nothing Then
            MsgBox("Error: " & e.Error.Message)
        Else
            ' dodajAnalizy reads the grids and lists the worker filled, so it runs only after the
            ' worker has finished.
            dodajAnalizy()


            Dim endTime As New DateTime()
            endTime = DateTime.Now
            Dim span As TimeSpan = endTime - startTime
            MsgBox("Test zakończony." + "Obliczenia trwały " + Math.Round(span.TotalMinutes, 1).ToString() + " min.")
        End If

        ProgressBar1.Value = 0
        blokadaOFF()

    End Sub
    ''' <summary>
    ''' In-place LU factorisation without pivoting. U is stored on and above the diagonal, and the
    ''' multipliers of a unit lower L are stored below it. A pivot whose magnitude is below eps
    ''' returns 0 and leaves A part-factored. macierzNormalna no longer holds the normal matrix
    ''' after this call.
    ''' </summary>
    Public Function ludist(n As Integer, A As Double(,)) As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        For k = 0 To n - 1

            If (Math.Abs(A(k, k)) < eps) Then
                Return 0
            End If

            ' Column k below the pivot becomes the L multipliers. For A = [[4,2],[2,3]], step 0
            ' stores 0.5 at (1,0), and the update then sets (1,1) to 3 - 0.5*2 = 2, giving U =
            ' [[4,2],[0,2]].
            For i = k + 1 To n - 1
                A(i, k) = A(i, k) / A(k, k)
            Next

            ' Updates the trailing block. Row k and the multipliers in column k are final after
            ' this step, because later steps only touch indices above k.
            For i = k + 1 To n - 1
                For j = k + 1 To n - 1
                    A(i, j) = A(i, j) - A(i, k) * A(k, j)
                Next
            Next
        Next

        Return 1
    End Function

    ''' <summary>
    ''' Solves A x = b in place for column k of X, where b is that column's current contents and A
    ''' is the result of ludist. Forward substitution uses the unit-lower multipliers without
    ''' dividing; back substitution divides by the U diagonal. In the ludist example with b = (1,0),
    ''' the forward pass gives (1,-0.5) and the back pass gives x1 = -0.25 and x0 = (1 -
    ''' 2*(-0.25))/4 = 0.375, the first inverse column. It returns 0 on a diagonal below eps,
    ''' leaving the column part-solved.
    ''' </summary>
    Public Function lusolve(k As Integer, n As Integer, A As Double(,), X As Double(,)) As Integer

        Dim i As Integer
        Dim j As Integer
        Dim suma As Double

        For i = 1 To n - 1
            suma = 0
            For j = 0 To i - 1
                suma = suma + A(i, j) * X(j, k)
            Next
            X(i, k) = X(i, k) - suma
        Next
        If (Math.Abs(A(n - 1, n - 1)) < eps) Then 'blad dzielnik = 0
            Return 0
        End If

        X(n - 1, k) = X(n - 1, k) / A(n - 1, n - 1)

        For i = n - 2 To 0 Step -1
            suma = 0
            For j = i + 1 To n - 1
                suma = suma + A(i, j) * X(j, k)
            Next
            If (Math.Abs(A(i, i)) < eps) Then 'blad dzielnik = 0
                Return 0
            End If
            X(i, k) = (X(i, k) - suma) / A(i, i)
        Next

        Return 1

    End Function

    ''' <summary>
    ''' Turns the detailed test into four tables: per-row errors in DataGridView1, per-session
    ''' figures in DataGridView3, per-step figures in DataGridView4 and an overall summary in
    ''' DataGridView2. Every error here is actual minus forecast. Rows of DataGridView1 without an
    ''' actual value are left out of the row and summary figures; these are the final forecasts and
    ''' the short tails of step-mode sessions.
    ''' </summary>
    Private Sub dodajAnalizy()
        DataGridView3.Rows.Clear()
        Dim [me] As Double = 0
        Dim mae As Double = 0
        Dim mpe As Double = 0
        Dim mape1 As Double = 0
        Dim maxBlad As Double = 0

        If DataGridView1.Rows.Count > 0 Then
            For j = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(j).Cells(1).Value IsNot Nothing Then
                    ' Cell arithmetic works on Object values through late binding. For example,
                    ' actual 50 and forecast 45 give error 5 and percentage error 10. An actual of
                    ' 0 makes the percentage infinite, or NaN when the error is also 0.
                    DataGridView1.Rows(j).Cells(3).Value = DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value
                    [me] = [me] + (DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value)
                    DataGridView1.Rows(j).Cells(4).Value = ((DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value) / DataGridView1.Rows(j).Cells(1).Value) * 100
                    mpe = mpe + ((DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value) / DataGridView1.Rows(j).Cells(1).Value) * 100
                    mae = mae + Math.Abs(DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value)
                    mape1 = mape1 + Math.Abs(((DataGridView1.Rows(j).Cells(1).Value - DataGridView1.Rows(j).Cells(2).Value) / DataGridView1.Rows(j).Cells(1).Value)) * 100
                End If
            Next
        End If

        ' For each session it finds the mean error, the errors of largest and smallest magnitude
        ' with their signs kept, and the mean absolute error. For errors 2, -5 and 1 the row is
        ' -2/3, -5, 1 and 8/3. A failed fit gives NaN forecasts and so NaN figures.
        For i = 0 To dane_pozabierane.Count - 1
            Dim me1 As Double = 0.0
            Dim maeSesji As Double = 0.0
            Dim minBlad As Double

            For j = 0 To dane_pozabierane(i).Count - 1
                me1 = me1 + dane_pozabierane(i)(j) - prognozy1(i)(j)
                maeSesji = maeSesji + Math.Abs(dane_pozabierane(i)(j) - prognozy1(i)(j))
                If j = 0 Then
                    minBlad = dane_pozabierane(i)(j) - prognozy1(i)(j)
                    maxBlad = dane_pozabierane(i)(j) - prognozy1(i)(j)
                Else
                    If Math.Abs(dane_pozabierane(i)(j) - prognozy1(i)(j)) > Math.Abs(maxBlad) Then
                        maxBlad = dane_pozabierane(i)(j) - prognozy1(i)(j)
                    End If
                    'Poszukiwanie najmniejszego absolutnego bledu lokalnego
                    If Math.Abs(dane_pozabierane(i)(j) - prognozy1(i)(j)) < Math.Abs(minBlad) Then
                        minBlad = dane_pozabierane(i)(j) - prognozy1(i)(j)
                    End If
                End If
            Next
            me1 = me1 / dane_pozabierane(i).Count
            maeSesji = maeSesji / dane_pozabierane(i).Count
            DataGridView3.Rows.Add()
            DataGridView3.Rows(i).Cells(0).Value = i + 1
            DataGridView3.Rows(i).Cells(1).Value = me1
            DataGridView3.Rows(i).Cells(2).Value = maxBlad
            DataGridView3.Rows(i).Cells(3).Value = minBlad
            DataGridView3.Rows(i).Cells(4).Value = maeSesji
        Next

        Dim listaMae As New List(Of List(Of Double))
        Dim listaMpe As New List(Of List(Of Double))

        'Obliczanie błędu prognozy
        DataGridView4.Rows.Clear()


        ' Groups errors by forecast step j across sessions. Rows are created while session 0 is
        ' read, so there is one row per value of the first session. Later sessions are never
        ' longer, so they only add to existing rows. Column 2 keeps the largest signed error and
        ' column 3 the smallest.
        For i = 0 To dane_pozabierane.Count - 1

            For j = 0 To dane_pozabierane(i).Count - 1
                If i = 0 Then
                    Dim lista_AE As New List(Of Double)
                    Dim lista_PE As New List(Of Double)
                    DataGridView4.Rows.Add()
                    DataGridView4.Rows(j).Cells(0).Value = j + 1
                    DataGridView4.Rows(j).Cells(2).Value = (dane_pozabierane(i)(j) - prognozy1(i)(j))
                    DataGridView4.Rows(j).Cells(3).Value = (dane_pozabierane(i)(j) - prognozy1(i)(j))
                    listaBledow(j).Add(dane_pozabierane(i)(j) - prognozy1(i)(j))
                    lista_AE.Add(Math.Abs(dane_pozabierane(i)(j) - prognozy1(i)(j)))
                    lista_PE.Add(dane_pozabierane(i)(j) - prognozy1(i)(j))

                    listaMae.Add(lista_AE)
                    listaMpe.Add(lista_PE)
                Else
                    listaBledow(j).Add(dane_pozabierane(i)(j) - prognozy1(i)(j))

                    ' The running value in column 1 is replaced by the plain mean of listaMpe(j)
                    ' in the loop below.
                    DataGridView4.Rows(j).Cells(1).Value = (DataGridView4.Rows(j).Cells(1).Value + (dane_pozabierane(i)(j) - prognozy1(i)(j))) / 2

                    listaMae(j).Add(Math.Abs(dane_pozabierane(i)(j) - prognozy1(i)(j)))
                    listaMpe(j).Add(dane_pozabierane(i)(j) - prognozy1(i)(j))
                    If DataGridView4.Rows(j).Cells(2).Value < (dane_pozabierane(i)(j) - prognozy1(i)(j)) Then DataGridView4.Rows(j).Cells(2).Value = (dane_pozabierane(i)(j) - prognozy1(i)(j))
                    If DataGridView4.Rows(j).Cells(3).Value > (dane_pozabierane(i)(j) - prognozy1(i)(j)) Then DataGridView4.Rows(j).Cells(3).Value = (dane_pozabierane(i)(j) - prognozy1(i)(j))

                End If
            Next
        Next

        ' Column 4 becomes the mean absolute error of step i over the sessions, and column 1 its
        ' mean signed error.
        For i = 0 To DataGridView4.Rows.Count - 1

            Dim sum As Double = 0
            For k = 0 To listaMae(i).Count - 1
                sum = sum + listaMae(i)(k)
            Next
            DataGridView4.Rows(i).Cells(4).Value = sum / listaMae(i).Count


            Dim sum2 As Double = 0

            For k = 0 To listaMpe(i).Count - 1
                sum2 = sum2 + listaMpe(i)(k)
            Next
            DataGridView4.Rows(i).Cells(1).Value = sum2 / listaMpe(i).Count


        Next

        ' The summary row holds the number of rows with an actual value, the mean actual, the mean
        ' forecast, then ME, MAE, MPE and MAPE, each sum divided by that count.
        DataGridView2.Rows.Clear()
        DataGridView2.Rows.Add()
        Dim licz As Integer = 0
        For k = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(k).Cells(1).Value IsNot Nothing Then
                licz = licz + 1
            End If
        Next
        DataGridView2.Rows(0).Cells(0).Value = licz

        Dim dane_sre As Double = 0

        ' Only the licz rows with an actual value are averaged, wherever they stand. With licz = 0
        ' these Double divisions give NaN.
        For k = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(k).Cells(1).Value IsNot Nothing Then
                dane_sre = dane_sre + DataGridView1.Rows(k).Cells(1).Value
            End If
        Next
        dane_sre = dane_sre / (licz)
        DataGridView2.Rows(0).Cells(1).Value = dane_sre


        Dim prognozy_sre As Double = 0
        For k = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(k).Cells(1).Value IsNot Nothing Then
                prognozy_sre = prognozy_sre + DataGridView1.Rows(k).Cells(2).Value
            End If
        Next
        prognozy_sre = prognozy_sre / (licz)
        DataGridView2.Rows(0).Cells(2).Value = prognozy_sre

        DataGridView2.Rows(0).Cells(3).Value = [me] / licz
        DataGridView2.Rows(0).Cells(4).Value = mae / licz
        DataGridView2.Rows(0).Cells(5).Value = mpe / licz
        ' Kept in the field so that Button2 can pass it on.
        mape = mape1 / licz
        DataGridView2.Rows(0).Cells(6).Value = mape
    End Sub


    ''' <summary>
    ''' Appends the per-step columns of DataGridView4 and the overall figures to test_ar_pobierz and
    ''' shows it. The lists are appended to, not replaced, so each click adds another set. progGen
    ''' receives prognozyKoncowe itself, so a later test that clears and refills it changes what
    ''' that form holds.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        For i = 0 To DataGridView4.Rows.Count - 1
            test_ar_pobierz.bledy_prog.Add(DataGridView4.Rows(i).Cells(1).Value)
        Next

        For i = 0 To DataGridView4.Rows.Count - 1
            test_ar_pobierz.max_prog.Add(DataGridView4.Rows(i).Cells(2).Value)
        Next

        For i = 0 To DataGridView4.Rows.Count - 1
            test_ar_pobierz.mini_prog.Add(DataGridView4.Rows(i).Cells(3).Value)
        Next

        For i = 0 To DataGridView4.Rows.Count - 1
            test_ar_pobierz.mape_prog.Add(DataGridView4.Rows(i).Cells(4).Value)
        Next

        test_ar_pobierz.MAPE = mape
        test_ar_pobierz.progGen = prognozyKoncowe
        test_ar_pobierz.bladOgolny = DataGridView2.Rows(0).Cells(3).Value

        test_ar_pobierz.Show()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Starts the order scan on BackgroundWorker1 with the controls locked.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        blokadaON()

        startTime = DateTime.Now
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' For each order r from NumericUpDown4 to NumericUpDown5 that is a multiple of NumericUpDown6,
    ''' runs the session test in jump mode only, whatever the radio buttons say. It writes one
    ''' summary row per order instead of per-point rows.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Value = 0))


        ' Counts the orders that will run, so the bar maximum matches the one step added per
        ' written row. From 2 to 10 with step 4, r = 4 and r = 8 run, so the maximum is 2.
        Dim ile_pomiarow As Integer = 0
        For i As Integer = NumericUpDown4.Value To NumericUpDown5.Value
            If (i Mod NumericUpDown6.Value) = 0 Then
                ile_pomiarow = ile_pomiarow + 1
            End If
        Next


        ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Maximum = ile_pomiarow))

        DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows.Clear()))

        For r As Integer = NumericUpDown4.Value To NumericUpDown5.Value
            If (r Mod NumericUpDown6.Value) = 0 Then

                Dim sumaE As Double = 0
                Dim err As Double = 0
                Dim MAE As Double = 0
                Dim maxBlad As Double

                dane_przededycja.Clear()
                dane_pozabierane.Clear()
                prognozy1.Clear()
                wylaczonedane.Clear()

                For i = 0 To dane.Count - 1
                    dane_przededycja.Add(dane(i))
                Next
                Dim ilosc_sesji As Integer = NumericUpDown2.Value
                Dim iloscprognoz As Integer = NumericUpDown1.Value
                Dim rzad_regresji As Integer = r

                ' Same block layout as jump mode in the detailed test. With no sessions, nothing
                ' is split, fitted or written for this order.
                If (ilosc_sesji <> 0) Then
                    For i = 0 To ilosc_sesji - 1
                        Dim lista_tymczasowa As New List(Of Double)
                        For j = 0 To iloscprognoz - 1
                            lista_tymczasowa.Add(dane_przededycja(dane_przededycja.Count - 1 - ((ilosc_sesji - 1 - i) * iloscprognoz) - ((iloscprognoz - 1 - j))))
                        Next
                        dane_pozabierane.Add(lista_tymczasowa)
                    Next
                    For k = 0 To iloscprognoz * ilosc_sesji - 1
                        dane_przededycja.RemoveAt(dane_przededycja.Count - 1)
                    Next
                End If

                If (ilosc_sesji <> 0) Then


                    ' Fitting and forecasting repeat the detailed test's steps with r as the
                    ' order, and the origin moves forward by a whole block per session.
                    For k = 0 To ilosc_sesji - 1
                        iloscprognoz = NumericUpDown1.Value
                        rzad_regresji = r

                        prognozyOstateczne.Clear()
                        Dim macierzNormalna(rzad_regresji, rzad_regresji) As Double
                        Dim wyrazyWolne(rzad_regresji) As Double

                        MacierzOstateczna.Clear()

                        Dim ilosc As Integer = 0
                        For i = 0 To dane_przededycja.Count - 1
                            ilosc = ilosc + 1
                        Next
                        'Tworzymy pierwszy wiersz macierzy konstrukcyjnej
                        Dim suma As Double = 0
                        For i = rzad_regresji To (dane_przededycja.Count - 1)
                            suma = suma + dane_przededycja(i)
                        Next

                        'tworzymy wyrazy wolne równań
                        wyrazyWolne(0) = suma
                        macierzNormalna(0, 0) = ilosc - rzad_regresji

                        'Definiujemy od razu macierz oznaczająca równania 1. stopnia rzędu 0
                        Dim opoznienia = New Dictionary(Of Integer, List(Of Double))

                        For i = 1 To rzad_regresji
                            suma = 0
                            Dim lista As New List(Of Double)
                            opoznienia.Add(i, New List(Of Double))
                            For j = i To (dane_przededycja.Count - 1)
                                lista.Add(dane_przededycja(j - i))
                                opoznienia(i).Add(dane_przededycja(j - i))
                            Next
                            For j = rzad_regresji - i To (lista.Count - 1)
                                suma = suma + lista(j)
                            Next
                            macierzNormalna(i, 0) = suma
                            macierzNormalna(0, i) = suma


                        Next

                        'tworzymy pozostale wiersze
                        Dim licznik As Integer = 0
                        licznik = 1
                        For i = 1 To rzad_regresji
                            suma = 0
                            Dim lista As New List(Of Double)
                            For j = i To (dane_przededycja.Count - 1)
                                lista.Add(dane_przededycja(j - i))
                            Next

                            For j = rzad_regresji - i To (lista.Count - 1)
                                suma = suma + Math.Pow(lista(j), 2)
                            Next
                            macierzNormalna(licznik, licznik) = suma
                            licznik = licznik + 1
                        Next


                        'tworzymy wyrazy wolne
                        licznik = 1
                        For i = 1 To rzad_regresji
                            suma = 0
                            For j = rzad_regresji To (dane_przededycja.Count - 1)
                                suma = suma + dane_przededycja(j) * dane_przededycja(j - licznik)
                            Next
                            wyrazyWolne(licznik) = suma
                            licznik = licznik + 1
                        Next

                        For i = 1 To rzad_regresji - 1
                            opoznienia(i).RemoveRange(0, (rzad_regresji - i))
                        Next

                        For j = 0 To rzad_regresji - 1
                            For l = 1 To j
                                suma = 0
                                For s = 0 To dane_przededycja.Count - 1 - rzad_regresji
                                    suma = suma + (opoznienia(rzad_regresji - j)(s) * opoznienia(l + rzad_regresji - j)(s))
                                Next
                                macierzNormalna(l + rzad_regresji - j, rzad_regresji - j) = suma
                                macierzNormalna(rzad_regresji - j, l + rzad_regresji - j) = suma
                            Next
                        Next


                        rzad_regresji = rzad_regresji + 1
                        Dim odwrotna(rzad_regresji, rzad_regresji) As Double


                        Dim tmp_flag As Integer

                        If ludist(rzad_regresji, macierzNormalna) = 1 Then
                            For j = 0 To rzad_regresji
                                For i = 0 To rzad_regresji
                                    odwrotna(j, i) = 0
                                Next
                                odwrotna(j, j) = 1
                            Next

                            tmp_flag = 1
                            For j = 0 To rzad_regresji - 1
                                If (lusolve(j, rzad_regresji, macierzNormalna, odwrotna) = 0) Then
                                    tmp_flag = 0
                                    Exit For
                                End If

                            Next

                        Else

                            'ERROR
                            tmp_flag = 0
                        End If


                        'Wyznaczanie kolejnej prognozy
                        If tmp_flag = 1 Then

                            Dim wspolczynniki(rzad_regresji) As Double


                            For j = 0 To rzad_regresji - 1
                                suma = 0
                                For i = 0 To rzad_regresji - 1
                                    suma = suma + odwrotna(i, j) * wyrazyWolne(i)
                                Next
                                wspolczynniki(j) = suma
                                MacierzOstateczna.Add(suma)
                            Next

                            For i = 0 To dane_przededycja.Count - 1
                                prognozyOstateczne.Add(dane_przededycja(i))
                            Next

                            Dim prognozy As New List(Of Double)

                            For ii = 0 To iloscprognoz - 1


                                Dim prognozy1 As Double

                                'liczenie prognozy
                                prognozy1 = wspolczynniki(0)
                                For i = 1 To rzad_regresji - 1
                                    prognozy1 = prognozy1 + wspolczynniki(i) * prognozyOstateczne(prognozyOstateczne.Count - i)
                                Next


                                prognozyOstateczne.Add(prognozy1)
                                prognozy.Add(prognozy1)

                                ' The maximum is reset at the first session's first step, so the
                                ' value written is the largest absolute error over all sessions.
                                If k = 0 AndAlso ii = 0 Then
                                    maxBlad = Math.Abs(dane_pozabierane(k)(ii) - prognozy1)
                                Else
                                    If Math.Abs(dane_pozabierane(k)(ii) - prognozy1) > maxBlad Then
                                        maxBlad = Math.Abs(dane_pozabierane(k)(ii) - prognozy1)
                                    End If
                                End If


                                ' MAE collects only the first-step error of each session, so after
                                ' division by S it is the one-step-ahead mean absolute error. err
                                ' and sumaE take every step.
                                If ii = 0 Then
                                    MAE = MAE + Math.Abs(dane_pozabierane(k)(ii) - prognozy1)
                                End If

                                sumaE = sumaE + (dane_pozabierane(k)(ii) - prognozy1)
                                err = err + Math.Abs(dane_pozabierane(k)(ii) - prognozy1)

                            Next

                        End If

                        For o = 0 To dane_pozabierane(k).Count - 1
                            dane_przededycja.Add(dane_pozabierane(k)(o))
                        Next

                    Next

                End If

                If (ilosc_sesji <> 0) Then


                    ' err and sumaE are averaged over all S*H forecasts. For example, S = 2, H = 3
                    ' and absolute errors summing to 12 give err = 2, while first-step errors of 1
                    ' and 3 give MAE = 2.
                    MAE /= ilosc_sesji
                    err /= iloscprognoz * ilosc_sesji
                    sumaE /= iloscprognoz * ilosc_sesji

                    ' Control.Invoke blocks until the delegate has run on the UI thread. The
                    ' lambdas therefore read r, err, sumaE and maxBlad before the loop moves on.
                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows.Add()))

                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells(0).Value = r))
                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells(1).Value = err))
                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells(2).Value = sumaE))
                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells(3).Value = maxBlad))
                    ' 15 is the largest digit count Math.Round accepts for a Double.
                    DataGridView5.Invoke(New InvokeDelegate(Sub() DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells(4).Value = Math.Round(MAE, 15)))


                    ProgressBar1.Invoke(New InvokeDelegate(Sub() ProgressBar1.Value += 1))
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the scan. It reports the elapsed time, re-enables the controls
    ''' and then shows each queued message in turn.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim endTime As New DateTime()
        endTime = DateTime.Now
        Dim span As TimeSpan = endTime - startTime
        MsgBox("Test zakończony." + "Obliczenia trwały " + Math.Round(span.TotalMinutes, 1).ToString() + " min.")

        ProgressBar1.Value = 0
        blokadaOFF()

        For i = 0 To listaOperacji.Count - 1
            MsgBox(listaOperacji(i).ToString)
        Next

    End Sub

    ''' <summary>
    ''' Opens the chart window with the last five values of dane, one error-bar entry per forecast
    ''' step, and a title giving the order, the session count and the mode.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click

        ' prognozyKoncowe is filled only by a completed detailed test whose final fit was solved.
        If prognozyKoncowe.Count > 0 Then

            If RadioButton2.Checked Then
                ' In step mode the window is refused when the session count is below the forecast
                ' step count.
                If NumericUpDown2.Value < NumericUpDown1.Value Then

                    MsgBox("Podczas analizy kroków, ilość prognoz nie może być większa od ilości sesji.")
                    Exit Sub

                End If

            End If

            Dim oknoWykresu As New Form4_ar
            Dim dane2 As New List(Of Double)
            ' Needs at least five values in dane; with fewer, the start index is negative.
            For i = dane.Count - 5 To dane.Count - 1
                dane2.Add(dane(i))
            Next

            Dim listaerrorbar As New List(Of List(Of Double))

            ' Each entry holds the mean error, largest error, smallest error and MAE of one step,
            ' read from DataGridView4 in step order.
            For i = 0 To DataGridView4.Rows.Count - 1

                Dim tempList As New List(Of Double)
                tempList.Add(DataGridView4.Rows(i).Cells(1).Value)
                tempList.Add(DataGridView4.Rows(i).Cells(2).Value)
                tempList.Add(DataGridView4.Rows(i).Cells(3).Value)
                tempList.Add(DataGridView4.Rows(i).Cells(4).Value)

                listaerrorbar.Add(tempList)

            Next

            Dim tekst As String
            tekst = "AR(" + NumericUpDown3.Value.ToString + "), sesji: " + NumericUpDown2.Value.ToString + " ("
            If RadioButton1.Checked Then
                tekst = tekst + "skoki)"

            Else
                tekst = tekst + "kroki)"

            End If

            oknoWykresu.tekst = tekst

            oknoWykresu.listaerrorbar.Clear()
            oknoWykresu.listaerrorbar = listaerrorbar

            oknoWykresu.dane.Clear()
            oknoWykresu.dane = dane2

            oknoWykresu.Show()

        End If

    End Sub


    ''' <summary>
    ''' Disables the start buttons and all six spin boxes. The workers re-read spin box values
    ''' during a run, so those values must not change, and RunWorkerAsync throws if a busy worker is
    ''' started again.
    ''' </summary>
    Private Sub blokadaON()
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        NumericUpDown6.Enabled = False
        NumericUpDown4.Enabled = False
        NumericUpDown5.Enabled = False
        NumericUpDown1.Enabled = False
        NumericUpDown2.Enabled = False
        NumericUpDown3.Enabled = False
    End Sub

    ''' <summary>
    ''' Called from both completion handlers once the results are in place.
    ''' </summary>
    Private Sub blokadaOFF()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        NumericUpDown6.Enabled = True
        NumericUpDown4.Enabled = True
        NumericUpDown5.Enabled = True
        NumericUpDown1.Enabled = True
        NumericUpDown2.Enabled = True
        NumericUpDown3.Enabled = True
    End Sub

    ''' <summary>
    ''' A click on a button cell opens the error window for that forecast step. Row index equals
    ''' step index because DataGridView4 rows and listaBledow are both in step order, and RowIndex
    ''' -1 is the header. The window receives the list itself, not a copy.
    ''' </summary>
    Private Sub DataGridView4_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick
        Dim senderGrid = DirectCast(sender, DataGridView)

        If TypeOf senderGrid.Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso _
            e.RowIndex >= 0 Then
            If Not IsDBNull(DataGridView4.Rows(e.RowIndex).Cells(0).Value) Then

                Dim oknoBledow As New bladPrognozyAR

                oknoBledow.listabledow.Clear()

                oknoBledow.listabledow = listaBledow(e.RowIndex)

                oknoBledow.tekst = " " + (e.RowIndex + 1).ToString

                oknoBledow.Show()

            End If

        End If
    End Sub
End Class
