' Fits an autoregressive model without an intercept to one numeric series and forecasts it ahead.
' The series comes from Form1.blad_ar on load, or from a file, a paste or a drop. It is held both
' in the grid's first column and in dane, and Button12 can difference it first. Button1 sets the
' order r. Button4 then builds the lag sums, solves the normal equations through ludist and
' lusolve, and writes fitted values, residuals, statistics, forecasts and the chart, sharing
' coefficients and fitted values with Form1. After a fit, NumericUpDown1, the track bars and the
' save routines work from prognozyOstateczne, MacierzOstateczna and the columns Button4 appended,
' and Button5 clears that state before the next fit.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Public Class Form1_Ma
    Dim pozycja As Boolean = True
    ''' <summary>
    ''' Order r of the autoregression. It is 0 until Button1 accepts a value, and Button4 sizes its
    ''' arrays and lag loops by it.
    ''' </summary>
    Public rzadregresji As Integer = 0
    Dim filename As String
    ''' <summary>
    ''' Number of forecast steps, read from NumericUpDown1 when forecasts are built; tworz_wykres
    ''' and the track bar limits also use it.
    ''' </summary>
    Public liczbaprognoz As Integer = 1
    ''' <summary>
    ''' Observed values of column 0 followed by every forecast made so far. Each new forecast is
    ''' computed from the last r entries and then appended, so later steps build on earlier
    ''' forecasts.
    ''' </summary>
    Dim prognozyOstateczne As New List(Of Double)
    ''' <summary>
    ''' Same layout for the undifferenced series: the values saved before differencing, then each
    ''' forecast turned back to that level. It is filled only when poziomRoznicowania is above 0.
    ''' </summary>
    Dim prognozyOstateczne_doroznicowania As New List(Of Double)
    Dim records As New List(Of List(Of Double))
    ''' <summary>
    ''' When False, Button4 computes the same numbers but leaves the lag and product columns out of
    ''' the grid. Button1 clears it for large grids, and CheckBox2 toggles it.
    ''' </summary>
    Dim rec As Boolean = True
    ''' <summary>
    ''' Fitted values for every observed row, then forecasts. Rows before r are padded with the
    ''' first fitted value. Filled by tworz_listy and the forecast loops.
    ''' </summary>
    Public prog As New List(Of Double)
    ''' <summary>
    ''' Working copy of the series that matches the grid's data rows by index. The load, paste,
    ''' drop, delete and differencing routines keep it in step, and the track bar limits are
    ''' measured by its count.
    ''' </summary>
    Dim dane As New List(Of Double)
    ''' <summary>
    ''' Coefficients from the last fit, lag 1 first. NumericUpDown1_ValueChanged reuses them to redo
    ''' the forecasts without refitting.
    ''' </summary>
    Public MacierzOstateczna As New List(Of Double)
    ''' <summary>
    ''' Set at the end of Button4, so NumericUpDown1 recomputes forecasts only after a fit has run.
    ''' </summary>
    Dim kontrolerPrzycisnieciaOblicz As Boolean = False
    Dim NumericUpDown1Value As Integer = 1
    ''' <summary>
    ''' When True, RowPostPaint writes the entries of ListaDat into the row headers.
    ''' </summary>
    Dim daneZMT4 As Boolean = False
    ''' <summary>
    ''' Header labels for the rows, one per data row, filled through CzytajMT4. The Delete key
    ''' handler removes entries together with their rows.
    ''' </summary>
    Dim ListaDat As New List(Of String)
    ''' <summary>
    ''' How many times Button12 has differenced the series. At 0 the data is raw; above 0, Button4
    ''' and NumericUpDown1 add an undifferenced forecast column.
    ''' </summary>
    Dim poziomRoznicowania As Integer = 0
    ''' <summary>
    ''' Column 0 as it was before the first differencing. Every level is recomputed from it, and it
    ''' supplies the undifferenced history for the forecasts.
    ''' </summary>
    Dim danePrzedRoznicowaniem As New List(Of Double)

    Dim b1 As Double = 0.0
    Dim b0 As Double = 0.0
    ''' <summary>
    ''' Mean residual of the last fit, set by Button4.
    ''' </summary>
    Dim e_arg As Double = 0.0
    Dim wartosciusunieta As Double = 0
    ''' <summary>
    ''' Smallest pivot magnitude that ludist and lusolve accept; below it the system is treated as
    ''' singular.
    ''' </summary>
    Private Const eps As Double = 1.0E-12

    ''' <summary>
    ''' Opens a file and loads its values into column 0 and dane. It first resets the grid to a
    ''' single yi column and the differencing level to 0. CheckBox3 picks the reader: CzytajMT4 also
    ''' fills ListaDat and turns on the header labels; otherwise CzytajLiczby is used. An exception
    ''' during the load is shown in a message box, and the buttons leading to the fit stay as they
    ''' were. Button12 is enabled either way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        If CheckBox3.Checked = True Then
            poziomRoznicowania = 0
            DataGridView1.Enabled = True
            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "yi"
            DataGridView1.Columns(0).Width = 100
            WczytajDane.Filter = "csv files|;*.csv;*.txt"
            WczytajDane.Title = "Select a csv file"
            WczytajDane.FileName = ""
            Try
                With WczytajDane
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DataGridView1.Rows.Clear()
                        filename = .FileName

                        ' Emptied before reading, because the reader receives this list and the
                        ' row headers index it by row.
                        ListaDat.Clear()
                        TworzTabele_MT4(filename)

                        daneZMT4 = True
                        Button1.Enabled = True
                        Button14.Enabled = True
                        Button2.Enabled = False
                        Button5.Enabled = True

                    End If
                End With
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try
        Else
            poziomRoznicowania = 0
            DataGridView1.Enabled = True
            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "yi"
            DataGridView1.Columns(0).Width = 100
            WczytajDane.Filter = "csv files|;*.csv;*.txt"
            WczytajDane.Title = "Select a csv file"
            WczytajDane.FileName = ""
            Try
                With WczytajDane
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DataGridView1.Rows.Clear()
                        filename = .FileName

                        TworzTabele(filename)

                        Button1.Enabled = True
                        Button14.Enabled = True
                        Button2.Enabled = False
                        Button5.Enabled = True

                    End If
                End With
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try
        End If
        Button12.Enabled = True
    End Sub

    Private Sub TworzTabele(ByVal filename As String)
        ' Hands the grid, dane and the numbers read from the file to WypelnijDane.
        WypelnijDane(DataGridView1, dane, CzytajLiczby(filename))
    End Sub

    Private Sub TworzTabele_MT4(ByVal filename As String)
        ' Only the element at index 3 of each record from CzytajMT4 becomes a series value;
        ' ListaDat is passed along for the reader to fill.
        WypelnijDane(DataGridView1, dane, CzytajMT4(filename, ListaDat).Select(Function(slupek) slupek(3)))
    End Sub

    ''' <summary>
    ''' Sets the order r and passes it to Form1. Unless the estimated cell count says the grid would
    ''' get too large, it prepares one read-only lag column per order. Afterwards the fit, reset,
    ''' step and chart controls are enabled, while Button1 and Button14 stay locked until Button5 or
    ''' a new load.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text is converted to Integer implicitly. Anuluj, an empty answer, text that is not a
        ' number or an order below 1 leaves the window as it was: Button4 needs an order of at
        ' least 1 for its lag columns and normal equations.
        Dim odpowiedz As String = InputBox("Wprowadź wartość regresji", "user imput")
        If CastAsNumber(odpowiedz) = False OrElse odpowiedz < 1 Then Exit Sub
        rzadregresji = odpowiedz
        Form1.rzadregresjiMA = rzadregresji
        Form1.Label4.Text = rzadregresji
        ' Forecasts and fitted values from an earlier order are dropped here.
        prog.Clear()
        Label1.Text = "Autoregresja poziomu: " & rzadregresji.ToString
        Dim n As Integer

        n = dane.Count

        ' k becomes 1 + 2 + … + (r − 1); for example, r = 4 gives 6.
        Dim k As Integer
        For i = rzadregresji - 1 To 1 Step -1
            k = k + i
        Next

        ' Each test estimates the grid's cell count from n and r against the limit 65535. Once any
        ' estimate reaches it, rec is cleared and CheckBox2 locked, so Button4 keeps the lag and
        ' product columns out of the grid. For n = 1000 and r = 5 (k = 10), the last sum is 1000 +
        ' 15000 + 4000 + 10000 = 30000, so the columns are shown.
        If (n * 2) >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        ElseIf (n * rzadregresji) >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        ElseIf (n + (n * rzadregresji) * 3) >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        ElseIf (n + (n * rzadregresji) * 3 + (4 * n)) >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        ElseIf (n + (n * rzadregresji) * 3 + (4 * n) + (k * n)) >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        End If
        ' rec is never set back to True here; only CheckBox2 or Button5 do that.
        If rec = True Then
            DataGridView1.ColumnCount = 1 + rzadregresji
            For i = 1 To rzadregresji
                DataGridView1.Columns(i).Name = "yi-" & i.ToString
                DataGridView1.Columns(i).Width = 60
                DataGridView1.Columns(i).ReadOnly = True
            Next
        End If

        Button5.Enabled = True
        TrackBar1.Enabled = True
        TrackBar2.Enabled = True
        Button6.Enabled = True
        Button7.Enabled = True
        Button8.Enabled = True
        Button9.Enabled = True
        Button2.Enabled = True
        Button4.Enabled = True
        Button1.Enabled = False
        Button14.Enabled = False
        NumericUpDown1.Enabled = True
    End Sub


    ''' <summary>
    ''' Fits the model of order r by least squares and fills the grid, statistics, forecasts and
    ''' chart. With N data rows, rows r..N−1 are the targets, each explained by y(t−1)..y(t−r). The
    ''' r×r cross-product matrix of the lags is factored by ludist and inverted column by column
    ''' with lusolve. The inverse is then applied to the right-hand sums to give the coefficients.
    ''' These go to MacierzOstateczna and Form1.macierzMA, and tworz_listy, the forecast loop and
    ''' tworz_wykres then use them in that order.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' VB bounds give each array r + 1 slots per dimension; the solve uses only indices 0..r−1.
        Dim macierzNormalna(rzadregresji, rzadregresji) As Double
        Dim wyrazyWolne(rzadregresji) As Double
        MacierzOstateczna.Clear()
        Form1.macierzMA.Clear()
        ' Rows.Count includes the new-row line while AllowUserToAddRows is on, so a count of 1 or
        ' less is treated as no data.
        If DataGridView1.Rows.Count <= 1 Then
            MsgBox("Nie wprowadzono danych.")
        Else
            ' Form1's forecast controls are enabled, and its list of fitted values is emptied
            ' before this fit refills it.
            Form1.NumericUpDown1.Enabled = True
            Form1.Button3.Enabled = True
            Form1.Button4.Enabled = True
            Form1.prognozy_Ma.Clear()
            ' The grid now gets the totals row: the next fit starts again from Start.
            Button4.Enabled = False

            Dim czas_start As New Date
            czas_start = Now
            ' With the new-row line off, Rows.Count equals the number of data rows N. The totals
            ' row added below then sits at index N, and later loops stop at Rows.Count − 2, the
            ' last data row.
            DataGridView1.AllowUserToAddRows = False
            ' licz ends equal to N, the index the totals row will get.
            Dim licz As Integer = 0

            For j = 0 To (DataGridView1.Rows.Count - 1)
                licz = licz + 1
            Next

            Dim suma As Double = 0
            ' suma covers rows r..N−1 only, the rows that have all r lags; the tint marks the rows
            ' the fit uses. Cell values are Objects converted to Double on the fly, so a cell with
            ' text that is not a number makes the addition throw.
            For i = rzadregresji To (DataGridView1.Rows.Count - 1)
                suma = suma + DataGridView1.Rows(i).Cells(0).Value
                DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.Bisque
            Next
            DataGridView1.Rows.Add()
            DataGridView1.Rows(licz).Cells(0).Value = suma
            DataGridView1.Rows(licz).Cells(0).Style.BackColor = Color.Coral

            'TworzTabelke
            Dim records As New Dictionary(Of Integer, List(Of Double))


            For i = 1 To rzadregresji
                Dim suma_yi_i As Double = 0.0
                Dim regresja_elementy_yi As New List(Of Double)
                records.Add(i, New List(Of Double))
                For j = i To (DataGridView1.Rows.Count - 2)
                    If rec = True Then
                        DataGridView1.Rows(j).Cells(i).Value = DataGridView1.Rows(j - i).Cells(0).Value
                    End If
                    regresja_elementy_yi.Add(DataGridView1.Rows(j - i).Cells(0).Value)
                    records(i).Add(DataGridView1.Rows(j - i).Cells(0).Value)
                Next
                If rec = True Then

                    For j = rzadregresji To (DataGridView1.Rows.Count - 1)
                        DataGridView1.Rows(j).Cells(i).Style.BackColor = Color.LightGray
                    Next
                End If

                ' Starting at index r − i leaves out values that only rows before r would use, so
                ' the total covers the same rows r..N−1 as suma. Example: with r = 2 and i = 1,
                ' y(0) is skipped.
                For l = rzadregresji - i To (regresja_elementy_yi.Count - 1)
                    suma_yi_i = suma_yi_i + regresja_elementy_yi(l)
                Next

                If rec = True Then

                    DataGridView1.Rows(licz).Cells(i).Value = suma_yi_i
                    DataGridView1.Rows(licz).Cells(i).Style.BackColor = Color.Coral
                End If


            Next

            ' records(r) already starts at y(0), the lag-r value of row r, so it needs no
            ' trimming; lag i drops its first r − i values. With r = 3, lag 1 loses y(0) and y(1)
            ' and starts at y(2). Each list then holds N − r values.
            For i = 1 To rzadregresji - 1
                records(i).RemoveRange(0, rzadregresji - i)
            Next

            ' macierzNormalna(a, b) is the sum, over the N − r target rows, of lag (a + 1) times
            ' lag (b + 1), so the matrix is symmetric. Example: y = 1, 2, 4, 8 with r = 1 gives
            ' 1·1 + 2·2 + 4·4 = 21.
            For j = 1 To rzadregresji

                For jj = 1 To rzadregresji

                    Dim suma_iloczynow As Double = 0
                    For i = 0 To (DataGridView1.Rows.Count - 2 - rzadregresji)
                        suma_iloczynow = suma_iloczynow + records(j)(i) * records(jj)(i)
                    Next

                    macierzNormalna(jj - 1, j - 1) = suma_iloczynow
                Next
            Next

            ' These columns are for display only: each holds y times one lag. Products start at
            ' that lag's first row, but only rows r..N−1 are tinted and summed. The solve does not
            ' read them.
            If rec = True Then
                DataGridView1.ColumnCount = DataGridView1.ColumnCount + rzadregresji
                Dim liczba_kol As Integer = 1
                For kolumna = DataGridView1.ColumnCount - rzadregresji To (DataGridView1.ColumnCount - 1)
                    Dim suma_kwadrat As Double = 0
                    DataGridView1.Columns(kolumna).Width = 60
                    DataGridView1.Columns(kolumna).Name = "yi*(yi-" + liczba_kol.ToString + ")"
                    DataGridView1.Columns(kolumna).ReadOnly = True
                    For i = liczba_kol To (DataGridView1.Rows.Count - 2)
                        DataGridView1.Rows(i).Cells(kolumna).Value = DataGridView1.Rows(i).Cells(0).Value * DataGridView1.Rows(i).Cells(liczba_kol).Value
                    Next
                    For i = rzadregresji To (DataGridView1.Rows.Count - 2)
                        suma_kwadrat = suma_kwadrat + (DataGridView1.Rows(i).Cells(0).Value * DataGridView1.Rows(i).Cells(liczba_kol).Value)
                        DataGridView1.Rows(i).Cells(kolumna).Style.BackColor = Color.LightGreen
                    Next
                    DataGridView1.Rows(licz).Cells(kolumna).Value = suma_kwadrat
                    DataGridView1.Rows(licz).Cells(kolumna).Style.BackColor = Color.Coral
                    liczba_kol = liczba_kol + 1
                Next
            End If
            ' wyrazyWolne(i − 1) is the sum of y_t·y_(t−i) over rows r..N−1, the right side of the
            ' normal equations.
            Dim liczba As Integer = 1
            ' With y = 1, 2, 4, 8 and r = 1, the single sum is 2·1 + 4·2 + 8·4 = 42.
            For i = 1 To rzadregresji
                Dim suma_iloczynow_y As Double = 0


                For jj = rzadregresji To (DataGridView1.Rows.Count - 2)
                    suma_iloczynow_y = suma_iloczynow_y + (DataGridView1.Rows(jj).Cells(0).Value * DataGridView1.Rows(jj - liczba).Cells(0).Value)
                Next

                wyrazyWolne(liczba - 1) = suma_iloczynow_y
                liczba = liczba + 1
            Next
            ' odwrotna has the same (r + 1)×(r + 1) shape as macierzNormalna; its first r columns
            ' become the inverse, and flaga records whether every step succeeded.
            Dim odwrotna(rzadregresji, rzadregresji) As Double
            Dim flaga As Integer
            ' ludist overwrites macierzNormalna with its LU factors, so macierzNormalna no longer holds
            ' the cross-products after this call.
            If ludist(rzadregresji, macierzNormalna) = 1 Then
                ' Starting from the identity makes the column-by-column solve turn odwrotna into
                ' the inverse of macierzNormalna.
                For I = 0 To rzadregresji
                    For J = 0 To rzadregresji
                        odwrotna(I, J) = 0.0
                    Next
                    odwrotna(I, I) = 1.0
                Next
                flaga = 1
                ' Solves for one unit-vector column at a time; a failed column abandons the whole
                ' inverse.
                For I = 0 To rzadregresji - 1
                    If lusolve(I, rzadregresji, macierzNormalna, odwrotna) = 0 Then
                        flaga = 0
                        Exit For
                    End If
                Next
            Else
                flaga = 0

            End If
            If (flaga = 1) Then
                ' In the running example the 1×1 inverse is 1/21, so the single coefficient is
                ' 42/21 = 2: each value is twice the one before.
                Dim b_macierzy_abc(rzadregresji - 1) As Double
                For i = 0 To rzadregresji - 1
                    Dim przechowywuje_macierz_b As Double = 0.0
                    For j = 0 To rzadregresji - 1
                        ' odwrotna is read as (j, i), transposed; macierzNormalna is symmetric, so its
                        ' inverse is too and the sum equals row i of the inverse times wyrazyWolne. The
                        ' b values are the least-squares coefficients.
                        przechowywuje_macierz_b = przechowywuje_macierz_b + (odwrotna(j, i) * wyrazyWolne(j))
                    Next
                    b_macierzy_abc(i) = przechowywuje_macierz_b
                    MacierzOstateczna.Add(przechowywuje_macierz_b)
                    Form1.macierzMA.Add(przechowywuje_macierz_b)
                Next
                ' TextBox2 is appended to, not cleared here; Button5 clears it. The label bi
                ' belongs to lag i + 1, rounded to 7 decimals and followed by a tab.
                For i = 0 To (b_macierzy_abc.Count) - 1
                    TextBox2.Text = TextBox2.Text & "b" & i.ToString & "=" & Math.Round(b_macierzy_abc(i), 7).ToString & "" & Chr(9)
                Next

                ' Appends y* (fitted) and e (residual) after any lag and product columns. Later
                ' code finds them by offset from the end, so this pair and the two columns added
                ' after the forecasts must remain the last four.
                DataGridView1.ColumnCount = DataGridView1.ColumnCount + 2
                DataGridView1.Columns(DataGridView1.ColumnCount - 2).Name = "y*"
                DataGridView1.Columns(DataGridView1.ColumnCount - 1).Name = "e"
                Dim prognoza As Double = 0
                ' i runs over the N − r target rows, and row r + i gets the coefficients times its
                ' lags. The lags are read from records, so this works even when rec hides the lag
                ' columns. With the coefficient 2, the fitted values are 2, 4, 8.
                For i = 0 To DataGridView1.Rows.Count - 1 - rzadregresji - 1


                    Dim sum_abc As Double = 0
                    For j = 1 To rzadregresji
                        sum_abc = sum_abc + (b_macierzy_abc(j - 1) * records(j)(i))
                    Next
                    DataGridView1.Rows(rzadregresji + i).Cells(DataGridView1.ColumnCount - 2).Value = sum_abc
                    DataGridView1.Rows(rzadregresji + i).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.LightBlue
                    prognoza = prognoza + sum_abc
                    ' Form1.prognozy_Ma receives the fitted values in row order, starting at row
                    ' r.
                    Form1.prognozy_Ma.Add(sum_abc)
                Next

                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 2).Value = prognoza
                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.Coral

                'Błędy
                Dim error_ti_yit As Double = 0
                ' The residual is y − y*; the running sum later becomes the mean residual.
                For i = rzadregresji To (DataGridView1.Rows.Count - 2)
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value = DataGridView1.Rows(i).Cells(0).Value - DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Value
                    error_ti_yit = error_ti_yit + (DataGridView1.Rows(i).Cells(0).Value - DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Value)
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.LightBlue
                Next

                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 1).Value = error_ti_yit
                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.Coral

                ' Must run after y* and e exist and before the forecasts. It seeds
                ' prognozyOstateczne with the observed values the forecast loop reads from its
                ' end, and it reads y* at ColumnCount − 2, which is only y* while y* and e are the
                ' last two columns.
                tworz_listy()

                DataGridView1.Columns(DataGridView1.ColumnCount - 2).Width = 60
                DataGridView1.Columns(DataGridView1.ColumnCount - 1).Width = 60

                ' DisplayIndex only moves these columns on screen; code still finds them by index
                ' from the end.
                DataGridView1.Columns(DataGridView1.ColumnCount - 2).DisplayIndex = 1
                DataGridView1.Columns(DataGridView1.ColumnCount - 1).DisplayIndex = 2

                ' At level 0 the series is forecast as it stands. Above 0, a third column also
                ' turns each forecast back to the undifferenced scale.
                If poziomRoznicowania = 0 Then
                    If DataGridView2.ColumnCount <> 2 Then
                        DataGridView2.ColumnCount = 2
                        DataGridView2.Columns(0).Name = "numer"
                        DataGridView2.Columns(1).Name = "prognoza"
                        DataGridView2.Columns(0).Width = 100
                        DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    End If
                    DataGridView2.Rows.Clear()
                    liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)
                    ' Step i is numbered N + i. It uses the last r entries of prognozyOstateczne,
                    ' with the first coefficient paired with the newest entry. Appending the
                    ' result means step 2 already uses step 1: with coefficient 2 and last value
                    ' 8, the forecasts are 16, then 32.
                    For i = 1 To liczbaprognoz
                        DataGridView2.Rows.Add()
                        DataGridView2.Rows(i - 1).Cells(0).Value = licz + i
                        Dim prognoza_po_obliczeniu As Double = 0
                        For j = 1 To rzadregresji
                            prognoza_po_obliczeniu = prognoza_po_obliczeniu + (b_macierzy_abc(j - 1) * prognozyOstateczne(prognozyOstateczne.Count - j))
                        Next
                        DataGridView2.Rows(i - 1).Cells(1).Value = prognoza_po_obliczeniu
                        prognozyOstateczne.Add(prognoza_po_obliczeniu)
                        prog.Add(prognoza_po_obliczeniu)
                    Next
                Else
                    If DataGridView2.ColumnCount <> 3 Then
                        DataGridView2.ColumnCount = 3
                        DataGridView2.Columns(0).Name = "numer"
                        DataGridView2.Columns(1).Name = "prognoza"
                        DataGridView2.Columns(2).Name = "prognoza"
                        DataGridView2.Columns(0).Width = 100
                        DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    End If
                    DataGridView2.Rows.Clear()
                    liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)
                    For i = 1 To liczbaprognoz
                        DataGridView2.Rows.Add()
                        DataGridView2.Rows(i - 1).Cells(0).Value = licz + i
                        ' KotwicaPoziomu receives the undifferenced list before this step's own
                        ' result is appended to it.
                        Dim prognoza_po_obliczeniu_one_do_roznicowania As Double = KotwicaPoziomu(prognozyOstateczne_doroznicowania, poziomRoznicowania)
                        Dim prognoza_po_obliczeniu As Double = 0

                        For j = 1 To rzadregresji
                            prognoza_po_obliczeniu = prognoza_po_obliczeniu + (b_macierzy_abc(j - 1) * prognozyOstateczne(prognozyOstateczne.Count - j))
                        Next
                        DataGridView2.Rows(i - 1).Cells(1).Value = prognoza_po_obliczeniu
                        ' Column 2 adds each forecast to the previous value of the undifferenced
                        ' series, so the values accumulate. A last value of 10 with forecasts 0.5
                        ' and −0.2 gives 10.5, then 10.3. From level 2 on, the previous value's own
                        ' earlier differences are added too, as Button12 took them away.
                        DataGridView2.Rows(i - 1).Cells(2).Value = prognoza_po_obliczeniu_one_do_roznicowania + prognoza_po_obliczeniu
                        prognozyOstateczne_doroznicowania.Add(prognoza_po_obliczeniu_one_do_roznicowania + prognoza_po_obliczeniu)
                        prognozyOstateczne.Add(prognoza_po_obliczeniu)
                        prog.Add(prognoza_po_obliczeniu)
                    Next
                End If

                ' Two more columns: e^2* squares each residual, now at ColumnCount − 3, and
                ' (ei-ei-1)^2 squares the change in residual between neighbouring rows, rebuilt as
                ' y − y* with y* now at ColumnCount − 4.
                DataGridView1.ColumnCount = DataGridView1.ColumnCount + 2
                DataGridView1.Columns(DataGridView1.ColumnCount - 2).Name = "e^2*"
                DataGridView1.Columns(DataGridView1.ColumnCount - 1).Name = "(ei-ei-1)^2"
                Dim suma_abc_kwadrat As Double = 0
                For i = rzadregresji To DataGridView1.Rows.Count - 2
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Value = DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 3).Value ^ 2
                    suma_abc_kwadrat = suma_abc_kwadrat + (DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 3).Value ^ 2)
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.LightBlue
                Next

                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 2).Value = suma_abc_kwadrat
                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.Coral
                Dim l_wzor_d As Double = 0.0
                ' Starts at r + 1 because row r has no earlier residual. The Durbin–Watson value
                ' below is this sum divided by the sum of squared residuals. For example,
                ' residuals 1, −1, 1 give (4 + 4) / 3, about 2.67.
                For i = rzadregresji + 1 To DataGridView1.Rows.Count - 2
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Value = ((DataGridView1.Rows(i).Cells(0).Value - DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 4).Value) - (DataGridView1.Rows(i - 1).Cells(0).Value - DataGridView1.Rows(i - 1).Cells(DataGridView1.ColumnCount - 4).Value)) ^ 2
                    DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.LightBlue
                    l_wzor_d = l_wzor_d + (((DataGridView1.Rows(i).Cells(0).Value - DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 4).Value) - (DataGridView1.Rows(i - 1).Cells(0).Value - DataGridView1.Rows(i - 1).Cells(DataGridView1.ColumnCount - 4).Value)) ^ 2)
                Next

                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 1).Value = l_wzor_d
                DataGridView1.Rows(licz).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.Coral

                ' Must follow the filling of DataGridView2, because the chart reads its first
                ' liczbaprognoz forecast rows.
                tworz_wykres(0, 0)

                ListView1.Columns(0).Width = 200
                ListView1.Columns(1).Width = 250
                'Bledy
                licz = licz - rzadregresji
                ' licz has just become N − r, the number of target rows. The mean residual, the
                ' mean of y and the divisors below all use it.
                e_arg = error_ti_yit / licz
                Dim bledy_e_i As New ListViewItem("średnia wartość ε")
                bledy_e_i.SubItems.Add(e_arg)
                ListView1.Items.Add(bledy_e_i)

                Dim dostepne_elementy As New ListViewItem("Ilość użytych elementów")
                dostepne_elementy.SubItems.Add(licz)
                ListView1.Items.Add(dostepne_elementy)

                Dim durbin_watson As New ListViewItem("Statystyka Durbina-Watsona")
                durbin_watson.SubItems.Add(l_wzor_d / suma_abc_kwadrat)
                ListView1.Items.Add(durbin_watson)

                ' Mean of y over the target rows. R² below is the spread of y* about that mean
                ' divided by the spread of y about it; in the doubling example y* equals y, so R²
                ' = 1.
                Dim srednia_wszystkich_y As Double = (suma / (licz))
                Dim licznik As Double = 0
                For i = rzadregresji To DataGridView1.Rows.Count - 2
                    licznik = licznik + (DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 4).Value - srednia_wszystkich_y) ^ 2
                Next
                Dim mianownik As Double = 0

                For i = rzadregresji To DataGridView1.Rows.Count - 2
                    mianownik = mianownik + ((DataGridView1.Rows(i).Cells(0).Value - srednia_wszystkich_y) ^ 2)
                Next

                'R2
                Dim R2 As New ListViewItem("Współczynnik determinacji R^2")
                R2.SubItems.Add(licznik / mianownik)
                ListView1.Items.Add(R2)
                'średnia_odchylenie
                Dim srednia_odchylenie As New ListViewItem("Średnie odchylenie od prostej regresji")
                ' Standard error of the residuals with licz − 2 degrees of freedom. With licz at 2
                ' or below, the Double arithmetic yields infinity or NaN instead of throwing.
                srednia_odchylenie.SubItems.Add(Math.Sqrt(suma_abc_kwadrat / (licz - 2)))
                ListView1.Items.Add(srednia_odchylenie)
                'współczynnik zmienności losowej
                Dim wspolczynnik_zmienności_losowej As New ListViewItem("Współczynnik zmienności losowej")
                ' The same standard error as a percentage of the mean of y, written as text with a
                ' % sign.
                wspolczynnik_zmienności_losowej.SubItems.Add((Math.Sqrt(suma_abc_kwadrat / (licz - 2))) / (suma / (licz)) * 100 & " " & "%")
                ListView1.Items.Add(wspolczynnik_zmienności_losowej)

                Dim czas_stop As New Date
                czas_stop = Now
                Dim roznica = czas_stop - czas_start
                MsgBox("Obliczenia trwały " & Math.Round(roznica.TotalMinutes, 1).ToString & " min.")
            Else
                MsgBox("Nie udało się wyznaczyć macierzy odwrotnej")
            End If
        End If
        ' These lines run whether or not the fit succeeded, including the no-data case. Button12
        ' stays locked until Button5 enables it again.
        CheckBox2.Enabled = True
        kontrolerPrzycisnieciaOblicz = True
        Button3.Enabled = True
        Button10.Enabled = True
        Button11.Enabled = True
        Button12.Enabled = False
    End Sub
    ''' <summary>
    ''' Doolittle LU factorisation of the top-left n×n block of A, done in place and without row
    ''' exchanges. Multipliers go below the diagonal (unit diagonal implied) and U sits on and above
    ''' it. Returns 0 as soon as a pivot's magnitude is below eps, for example when two lag columns
    ''' are exactly proportional; otherwise returns 1. Arrays are reference types, so ByVal still
    ''' lets the caller's macierzNormalna be overwritten, and lusolve relies on that. Example:
    ''' [[4,2],[2,3]] becomes [[4,2],[0.5,2]].
    ''' </summary>
    Function ludist(ByVal n As Integer, ByVal A(,) As Double) As Integer
        Dim i, j, k As Integer

        For k = 0 To n - 1
            If Math.Abs(A(k, k)) < eps Then
                Return (0)
            End If
            For i = k + 1 To n - 1
                A(i, k) /= A(k, k)
            Next
            For i = k + 1 To n - 1
                For j = k + 1 To n - 1
                    A(i, j) -= A(i, k) * A(k, j)
                Next
            Next
        Next

        Return (1)
    End Function

    ''' <summary>
    ''' Solves A·x = column k of X in place, where A holds the factors from ludist: a forward pass
    ''' with the unit lower triangle, then back substitution with U. Returns 0 if a diagonal entry
    ''' of U is below eps, leaving the column partly overwritten; otherwise returns 1. Example: with
    ''' factors [[4,2],[0.5,2]] and k = 0, the column [1,0] becomes [1,−0.5] after the forward pass,
    ''' then [0.375,−0.25], column 0 of the inverse of [[4,2],[2,3]].
    ''' </summary>
    Function lusolve(ByVal k As Integer, ByVal n As Integer, ByVal A(,) As Double, ByVal X(,) As Double) As Integer
        Dim i, j As Integer
        Dim s As Double


        ' The forward pass starts at row 1, because the unit diagonal leaves row 0 unchanged.
        For i = 1 To n - 1
            s = 0.0
            For j = 0 To i - 1
                s += (A(i, j) * X(j, k))
            Next
            X(i, k) -= s
        Next

        If (Math.Abs(A(n - 1, n - 1)) < eps) Then
            Return (0)
        End If
        X(n - 1, k) /= A(n - 1, n - 1)

        For i = n - 2 To 0 Step -1
            s = 0.0
            For j = i + 1 To n - 1
                s += (A(i, j) * X(j, k))
            Next
            If (Math.Abs(A(i, i)) < eps) Then
                Return (0)
            End If
            X(i, k) = (X(i, k) - s) / A(i, i)
        Next

        Return (1)
    End Function


    ''' <summary>
    ''' Seeds the lists that the forecasts and chart read. Grid rows 0..N−1 go into
    ''' prognozyOstateczne, leaving out the totals row. Above level 0, the saved undifferenced
    ''' series goes into prognozyOstateczne_doroznicowania. prog gets one fitted value per grid row.
    ''' </summary>
    Private Sub tworz_listy()

        For i = 0 To DataGridView1.Rows.Count - 2
            prognozyOstateczne.Add(DataGridView1.Rows(i).Cells(0).Value)
        Next

        If poziomRoznicowania > 0 Then
            For i = 0 To danePrzedRoznicowaniem.Count - 1
                prognozyOstateczne_doroznicowania.Add(danePrzedRoznicowaniem(i))
            Next
        End If

        For i = 0 To DataGridView1.Rows.Count - 2
            ' Rows before r have no fitted value, so they repeat row r's value, keeping prog
            ' aligned with the grid rows.
            If i < rzadregresji Then
                prog.Add(DataGridView1.Rows(rzadregresji).Cells(DataGridView1.ColumnCount - 2).Value)
            Else
                prog.Add(DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Value)
            End If
        Next

        ' liczbaprognoz still holds the previous count here, because Button4 reads NumericUpDown1
        ' afterwards; Button11 recomputes these limits. The ValueChanged handlers enforce the
        ' tighter joint limit.
        TrackBar1.Maximum = dane.Count + liczbaprognoz - 3
        TrackBar2.Maximum = dane.Count + liczbaprognoz - 3

    End Sub


    ''' <summary>
    ''' Draws rows wartosc..(last − wartosc2): wartosc cuts from the start, wartosc2 from the end.
    ''' The Y bounds come from prognozyOstateczne (observed values plus forecasts) over the same
    ''' range, starting from prognozyOstateczne(wartosc).
    ''' </summary>
    Private Sub tworz_wykres(ByVal wartosc As Integer, ByVal wartosc2 As Integer)
        Dim min As Double = 0
        Dim max As Double = 0

        min = prognozyOstateczne(wartosc)
        max = prognozyOstateczne(wartosc)

        ' The two loops find the lowest and highest values in the drawn range, so the Y axis fits
        ' that range exactly.
        For i = wartosc To prognozyOstateczne.Count - 1 - wartosc2
            If prognozyOstateczne(i) < min Then
                min = prognozyOstateczne(i)
            ElseIf prognozyOstateczne(i) < min Then
                min = prognozyOstateczne(i)
            End If
        Next

        For i = wartosc To prognozyOstateczne.Count - 1 - wartosc2
            If prognozyOstateczne(i) > max Then
                max = prognozyOstateczne(i)
            ElseIf prognozyOstateczne(i) > max Then
                max = prognozyOstateczne(i)
            End If
        Next

        Wykres2.ChartAreas(0).AxisY.Minimum = min
        Wykres2.ChartAreas(0).AxisY.Maximum = max

        ' Labels and square markers appear only when few points remain. With 30 values and cuts of
        ' 5 and 3, the count is 30 − 3 − 5 − 3 = 19, at most 20, so labels are shown.
        If dane.Count - 3 - wartosc - wartosc2 <= 20 Then
            Wykres2.Series(0).IsValueShownAsLabel = True
            Wykres2.Series(1).IsValueShownAsLabel = True

            Wykres2.Series(0).LabelFormat = "N4"
            Wykres2.Series(1).LabelFormat = "N4"

            Wykres2.Series(0).MarkerStyle = MarkerStyle.Square
            Wykres2.Series(1).MarkerStyle = MarkerStyle.Square

            Wykres2.Series(0).MarkerSize = 5
            Wykres2.Series(1).MarkerSize = 5
        Else
            Wykres2.Series(0).IsValueShownAsLabel = False
            Wykres2.Series(1).IsValueShownAsLabel = False

            Wykres2.Series(0).MarkerStyle = MarkerStyle.None
            Wykres2.Series(1).MarkerStyle = MarkerStyle.None
        End If

        Wykres2.Series(0).ChartType = SeriesChartType.Line
        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(0).Name = "yt"
        Wykres2.Series(0).BorderWidth = 2
        Wykres2.Series(1).ChartType = SeriesChartType.Line
        Wykres2.Series(1).Points.Clear()
        Wykres2.Series(1).Color = Color.Red
        Wykres2.Series(1).Name = "y*t " & rzadregresji.ToString
        Wykres2.Series(1).BorderWidth = 2
        If TrackBar2.Value = 0 Then
            ' Row indices serve as X values. Rows.Count − 2 is the last data row, because the
            ' totals row is last.
            For i = wartosc To (DataGridView1.Rows.Count - 2 - wartosc2)
                Wykres2.Series(0).Points.AddXY(i, Convert.ToDouble(DataGridView1.Item(0, i).Value))
            Next
        Else
            For i = wartosc To (DataGridView1.Rows.Count - 2 - wartosc2)
                Wykres2.Series(0).Points.AddXY(i, Convert.ToDouble(DataGridView1.Item(0, i).Value))
            Next
        End If

        ' Forecasts are drawn only when nothing is cut from the end. They come from the first
        ' liczbaprognoz rows of DataGridView2, placed at their numbers N + 1, N + 2 and so on.
        If wartosc2 = 0 Then
            For i = wartosc To (DataGridView1.Rows.Count - 2 - wartosc2)
                ' ColumnCount − 4 is the y* column while the four columns Button4 appends are the
                ' last ones.
                Wykres2.Series(1).Points.AddXY(i, DataGridView1.Item(DataGridView1.ColumnCount - 4, i).Value)

            Next
            For i = 0 To liczbaprognoz - 1
                Wykres2.Series(1).Points.AddXY(DataGridView2.Rows(i).Cells(0).Value, DataGridView2.Rows(i).Cells(1).Value)
            Next
        Else
            For i = wartosc To (DataGridView1.Rows.Count - 2 - wartosc2)
                Wykres2.Series(1).Points.AddXY(i, DataGridView1.Item(DataGridView1.ColumnCount - 4, i).Value)
            Next
        End If

        Wykres2.Legends(0).Docking = Docking.Top

        Chart1.Series(0).Points.Clear()
        Chart1.Series(0).Name = "e"
        Chart1.Series(0).ChartType = SeriesChartType.Point

        ' Chart1 plots each observed y against its residual at ColumnCount − 3 over all data rows,
        ' ignoring the cuts.
        For i = 0 To (DataGridView1.Rows.Count - 2)
            Chart1.Series(0).Points.AddXY(DataGridView1.Item(0, i).Value, DataGridView1.Item(DataGridView1.ColumnCount - 3, i).Value)
        Next
        Chart1.Legends(0).Docking = Docking.Top

    End Sub

    ''' <summary>
    ''' Shows in TextBox1 the sum of the selected cells whose values convert to a number; other
    ''' cells are skipped. Any exception is only written to the debug output.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            Dim k As Double
            For Each dc As DataGridViewCell In DataGridView1.SelectedCells
                If CastAsNumber(dc.Value) = True Then
                    k = k + dc.Value
                End If
            Next
            TextBox1.Text = k
        Catch ex As Exception
            Debug.Print(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the value converts to Double under VB's conversion rules, and False if the
    ''' conversion throws. Callers also pass Object cell values, which are turned into String on the
    ''' way in.
    ''' </summary>
    Function CastAsNumber(ByVal CellValue As String) As Boolean
        Dim Number As Double
        Try
            Number = CType(CellValue, Double)
            Return True
        Catch e As Exception
            Return False
        End Try
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Shows Form3_Autoreg with this form as its owner.
        Form3_Autoreg.Show(Me)
    End Sub

    ''' <summary>
    ''' Asks for a file and writes one result, chosen by zapis: 1 the whole grid with the
    ''' statistics, 2 the fitted column, 3 the residual column, 4 the forecasts from DataGridView2,
    ''' 5 the coefficients one per line. 0 and other values write nothing. An existing file is
    ''' overwritten.
    ''' </summary>
    Sub wyborZapisu(ByVal zapis As Integer)
        With SaveFileDialog12
            .FileName = ""
            .Filter = "Text File|*.csv"
        End With
        If zapis = 0 Then

        ElseIf zapis = 1 Then
            If SaveFileDialog12.ShowDialog = Windows.Forms.DialogResult.OK Then
                data_to_txt(DataGridView1, SaveFileDialog12.FileName, ListView1)
            End If
        ElseIf zapis = 2 Then
            If SaveFileDialog12.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' ColumnCount − 4 is y* and ColumnCount − 3 is e only after Button4 has appended
                ' its last four columns.
                data_to_txt2(DataGridView1, SaveFileDialog12.FileName, DataGridView1.ColumnCount - 4)
            End If
        ElseIf zapis = 3 Then
            If SaveFileDialog12.ShowDialog = Windows.Forms.DialogResult.OK Then
                data_to_txt2(DataGridView1, SaveFileDialog12.FileName, DataGridView1.ColumnCount - 3)
            End If
        ElseIf zapis = 4 Then
            If SaveFileDialog12.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim sw As New StreamWriter(SaveFileDialog12.FileName, False)
                If DataGridView2.Columns.Count < 0 OrElse DataGridView2.Rows.Count < 0 Then Return
                For j = 0 To DataGridView2.Rows.Count - 1
                    ' Only column 1 is written, the forecasts at the current level; the
                    ' undifferenced column 2 is not.
                    sw.Write(DataGridView2.Rows(j).Cells(1).Value)
                    sw.Write(Environment.NewLine)
                Next
                sw.Close()
            End If
        ElseIf zapis = 5 Then
            If SaveFileDialog12.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim sw As New StreamWriter(SaveFileDialog12.FileName, False)
                For j = 0 To MacierzOstateczna.Count - 1
                    sw.Write(MacierzOstateczna(j))
                    sw.Write(Environment.NewLine)
                Next
                sw.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the column headers, then every grid row with cells separated by tabs, then one line
    ''' per ListView1 item with its label and value. After a fit the rows include the totals row.
    ''' Lines written cell by cell end with a trailing tab.
    ''' </summary>
    Private Sub data_to_txt(ByVal dt As DataGridView, ByVal filename As String, ByVal lv As ListView)
        Dim sw As New StreamWriter(filename, False)
        If dt.Columns.Count < 0 OrElse dt.Rows.Count < 0 Then Return
        For Each col As DataGridViewColumn In dt.Columns
            sw.Write(col.HeaderText & vbTab)
        Next
        sw.WriteLine()
        For i As Integer = 0 To dt.Rows.Count - 1
            For j As Integer = 0 To dt.Columns.Count - 1
                sw.Write(dt.Rows(i).Cells(j).Value & vbTab)
            Next
            sw.Write(System.Environment.NewLine)
        Next

        Dim dane As New List(Of String)
        Dim wiersz As String
        For Each lvi As ListViewItem In lv.Items

            dane.Clear()
            For d = 0 To lvi.SubItems.Count - 1

                dane.Add(lvi.SubItems(d).Text)

            Next
            wiersz = String.Join(vbTab, dane.ToArray())
            sw.WriteLine(wiersz)

        Next
        sw.Close()
    End Sub


    ''' <summary>
    ''' Writes one value per line from column colum over rows r..Rows.Count − 2, the target rows,
    ''' leaving out the rows before r and the totals row.
    ''' </summary>
    Private Sub data_to_txt2(ByVal dt As DataGridView, ByVal filename As String, ByVal colum As Integer)
        Dim sw As New StreamWriter(filename, False)
        If dt.Columns.Count < 0 OrElse dt.Rows.Count < 0 Then Return
        For i As Integer = rzadregresji To dt.Rows.Count - 2
            sw.Write(dt.Rows(i).Cells(colum).Value)
            sw.Write(Environment.NewLine)
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Resets the fit: it clears both grids, the charts, the statistics, the coefficients and the
    ''' forecast lists, and returns the grid to one column. With CheckBox1 ticked, the column 0
    ''' values are kept and reloaded into the grid and dane so another order can be tried. Otherwise
    ''' the form goes back to waiting for a new file.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button11.Enabled = False
        Button12.Enabled = True
        NumericUpDown1.Enabled = False

        If CheckBox1.Checked = False Then
            Button1.Enabled = False
            Button14.Enabled = False
            Button2.Enabled = True
            daneZMT4 = False
            DataGridView1.RowHeadersWidth = 41
            ' The differencing level is reset only together with the data. Kept data stays
            ' differenced, so the level stays too.
            poziomRoznicowania = 0
        Else
            Button1.Enabled = True
            Button14.Enabled = True
        End If

        Dim zachowaneDane As New List(Of Double)
        Dim kolumna_nazwa As String
        If CheckBox1.Checked = True Then


            ' The last grid row is left out: after a fit it is the totals row, before one the
            ' new-row line.
            For i = 0 To DataGridView1.Rows.Count - 2
                zachowaneDane.Add(DataGridView1.Rows(i).Cells(0).Value)
            Next
        End If

        kolumna_nazwa = DataGridView1.Columns(0).Name

        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        ListView1.Items.Clear()

        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(1).Points.Clear()
        Chart1.Series(0).Points.Clear()
        Label1.Text = ""
        TextBox2.Text = ""
        DataGridView1.ColumnCount = 1
        DataGridView1.Columns(0).Name = kolumna_nazwa
        DataGridView1.Columns(0).Width = 100
        ' The new-row line returns, so loops that stop at Rows.Count − 2 skip it again.
        DataGridView1.AllowUserToAddRows = True
        pozycja = True
        rzadregresji = 0
        liczbaprognoz = 1
        prognozyOstateczne.Clear()
        records.Clear()
        rec = True
        prog.Clear()
        dane.Clear()
        MacierzOstateczna.Clear()
        Form1.macierzMA.Clear()
        kontrolerPrzycisnieciaOblicz = False
        NumericUpDown1Value = 1

        If CheckBox1.Checked = True Then
            For i = 0 To zachowaneDane.Count - 1
                DataGridView1.Rows.Add()
                DataGridView1.Rows(i).Cells(0).Value = zachowaneDane(i)
                dane.Add(zachowaneDane(i))
            Next
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Ctrl+V on a cell would start editing it; the key is kept for DataGridView1_KeyUp.
        If keyData = (Keys.Control Or Keys.V) AndAlso DataGridView1.Focused Then Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Ctrl+V replaces column 0 with clipboard text split by a separator the user types, then
    ''' rebuilds dane from the grid. Pieces are stored as text, and adding them to dane converts
    ''' each one to Double, so a piece that is not a number makes that conversion throw.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        If Control.ModifierKeys = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.X
                Case Keys.C
                Case Keys.V
                    Dim COPY As String, Separator As String, Clip As String()
                    If Clipboard.ContainsText Then
                        COPY = Clipboard.GetText
                        Separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")
                        ' An empty separator splits on line breaks, giving one value per row; empty
                        ' pieces, such as the one after a final line break, are left out.
                        If Separator = "" Then
                            Clip = COPY.Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
                        Else
                            Clip = COPY.Split(New String() {Separator}, StringSplitOptions.RemoveEmptyEntries)
                        End If
                        DataGridView1.Rows.Clear()
                        For i = 0 To Clip.Length - 1
                            DataGridView1.Rows.Add()
                        Next
                        For i = 0 To Clip.Length - 1
                            DataGridView1.Rows(i).Cells(0).Value = Clip(i)

                        Next
                        ' The new-row line is switched on after the rows are added, so Rows.Count
                        ' − 2 below is the last pasted row.
                        DataGridView1.AllowUserToAddRows = True
                        dane.Clear()
                        For i = 0 To DataGridView1.Rows.Count - 2
                            dane.Add(DataGridView1.Rows(i).Cells(0).Value)
                        Next
                    End If
                Case Keys.PageUp
                    MsgBox("tak")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Replaces column 0 with dropped text, one line per row, and rebuilds dane. Unlike the paste
    ''' handler, empty pieces are kept. One row fewer than there are pieces is added, because the
    ''' new-row line is already there after the clear; dane takes every row but that last line.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim COPY As String, Clip As String()
        COPY = e.Data.GetData("Text").ToString

        Clip = COPY.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.Rows.Clear()
        For i = 0 To Clip.Length - 2
            DataGridView1.Rows.Add()
        Next
        For i = 0 To Clip.Length - 1
            DataGridView1.Rows(i).Cells(0).Value = Clip(i)

        Next
        dane.Clear()
        For i = 0 To DataGridView1.Rows.Count - 2
            dane.Add(DataGridView1.Rows(i).Cells(0).Value)
        Next
    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' Only text can be dropped; anything else gets the no-drop effect.
        If e.Data.GetDataPresent("Text") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start with a web address opens it with the system's default handler.
        System.Diagnostics.Process.Start("http://pomoc.example/index.php/jednorownaniowy-model-liniowy-zmiennej-czasowej-zaleznej-i-autoregresja-pierwszego-poziomu-ar1")
    End Sub

    ''' <summary>
    ''' Opens Form2_Ma only while (r + 2)·(liczbaprognoz + 1) stays under 65535 cells. For example,
    ''' r = 5 with 10000 forecasts gives 70007 and is refused. The figure in the message is computed
    ''' differently, as 2·p + 2 + r·p.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If ((((rzadregresji + 2) * (liczbaprognoz + 1))) >= 65535) Then
            MsgBox("Niestety ale liczba prognoz i liczba prognoz generują większą niż dopuszczalną liczbę komórek którą można wyświetlić w DatagridView, wybierz mniejszy rząd regresji lub mniejszą ilość prognoz. Aktualny stan wypełnienia komurek to: " + (((2 * liczbaprognoz) + 1 + (rzadregresji * liczbaprognoz)) + 1).ToString)
        Else
            Form2_Ma.Show()
        End If
    End Sub

    ''' <summary>
    ''' Ticking it hides the lag and product columns on the next fit. Button1 disables it when the
    ''' grid would be too large, and Button4 enables it again.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            rec = False
        Else
            rec = True

        End If
    End Sub

    ''' <summary>
    ''' Redoes the forecasts for the new count with the stored coefficients, without refitting.
    ''' prognozyOstateczne is rebuilt from the grid's data rows, leaving out the totals row, so
    ''' earlier forecasts are discarded and numbering restarts at N + 1. The chart is not redrawn
    ''' here; Button11 redraws it with limits for the new count.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        If kontrolerPrzycisnieciaOblicz = True Then
            If poziomRoznicowania > 0 Then

                ' Above level 0, the undifferenced history is rebuilt alongside from
                ' danePrzedRoznicowaniem, index for index.
                prognozyOstateczne.Clear()
                prognozyOstateczne_doroznicowania.Clear()

                Dim liczbawierszowwdatagrid As Integer = DataGridView1.Rows.Count - 1

                For i = 0 To DataGridView1.Rows.Count - 2
                    prognozyOstateczne.Add(DataGridView1.Rows(i).Cells(0).Value)
                    prognozyOstateczne_doroznicowania.Add(danePrzedRoznicowaniem(i))
                Next

                DataGridView2.Rows.Clear()

                liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)

                For i = 1 To liczbaprognoz
                    DataGridView2.Rows.Add()
                    DataGridView2.Rows(i - 1).Cells(0).Value = liczbawierszowwdatagrid + i

                    'WzórProg
                    Dim wzor_autoregresji_prognoza_do_roznicowania As Double = KotwicaPoziomu(prognozyOstateczne_doroznicowania, poziomRoznicowania)
                    Dim wzor_autoregresji_prognoza As Double = 0

                    For j = 1 To rzadregresji
                        wzor_autoregresji_prognoza = wzor_autoregresji_prognoza + (MacierzOstateczna(j - 1) * prognozyOstateczne(prognozyOstateczne.Count - j))
                    Next
                    DataGridView2.Rows(i - 1).Cells(1).Value = wzor_autoregresji_prognoza
                    DataGridView2.Rows(i - 1).Cells(2).Value = wzor_autoregresji_prognoza_do_roznicowania + wzor_autoregresji_prognoza
                    prognozyOstateczne_doroznicowania.Add(wzor_autoregresji_prognoza_do_roznicowania + wzor_autoregresji_prognoza)
                    prognozyOstateczne.Add(wzor_autoregresji_prognoza)
                Next
            Else

                prognozyOstateczne.Clear()

                Dim liczbawierszowwdatagrid As Integer = DataGridView1.Rows.Count - 1

                For i = 0 To DataGridView1.Rows.Count - 2
                    prognozyOstateczne.Add(DataGridView1.Rows(i).Cells(0).Value)
                Next

                DataGridView2.Rows.Clear()

                liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)

                For i = 1 To liczbaprognoz
                    DataGridView2.Rows.Add()
                    DataGridView2.Rows(i - 1).Cells(0).Value = liczbawierszowwdatagrid + i

                    'WzórProg
                    Dim wzor_autoregresji_prognoza As Double = 0

                    For j = 1 To rzadregresji
                        wzor_autoregresji_prognoza = wzor_autoregresji_prognoza + (MacierzOstateczna(j - 1) * prognozyOstateczne(prognozyOstateczne.Count - j))
                    Next
                    DataGridView2.Rows(i - 1).Cells(1).Value = wzor_autoregresji_prognoza
                    prognozyOstateczne.Add(wzor_autoregresji_prognoza)
                    ' prog keeps its earlier entries, and these forecasts are appended after them;
                    ' the differenced branch above leaves prog unchanged.
                    prog.Add(wzor_autoregresji_prognoza)

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Buttons 8 and 9 move TrackBar1, the cut from the start, by one; Buttons 6 and 7 move
    ''' TrackBar2, the cut from the end. Each step stays inside its bar's range, and the bar's
    ''' ValueChanged handler decides whether the new pair of cuts is kept.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then
            If TrackBar1.Value <> TrackBar1.Maximum Then
                TrackBar1.Value += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the start cut by one, bringing an earlier value back into view.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then
            If TrackBar1.Value <> 0 Then
                TrackBar1.Value -= 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lowers the end cut by one, bringing a later point back into view.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then
            If TrackBar2.Value <> 0 Then
                TrackBar2.Value -= 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises the end cut by one.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then
            If TrackBar2.Value <> TrackBar2.Maximum Then
                TrackBar2.Value += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws while at least three observed rows stay in view, that is, while the two cuts sum to
    ''' less than dane.Count − 2. Otherwise the bar steps back by one, which raises this event again
    ''' and redraws with the smaller cut. With 10 values and TrackBar2 at 4, moving TrackBar1 to 4
    ''' gives 8, which is not below 8, so it returns to 3 and rows 3..5 are shown.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        If TrackBar1.Value + TrackBar2.Value < dane.Count - 2 Then
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        Else
            TrackBar1.Value = TrackBar1.Value - 1
        End If
    End Sub

    Private Sub TrackBar2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged
        ' Same rule as TrackBar1_ValueChanged, applied to the end cut.
        If TrackBar1.Value + TrackBar2.Value < dane.Count - 2 Then
            tworz_wykres(TrackBar1.Value, TrackBar2.Value)
        Else
            TrackBar2.Value = TrackBar2.Value - 1
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the bar limits from the current forecast count, clears both cuts and redraws the
    ''' full range.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TrackBar1.Maximum = dane.Count + liczbaprognoz - 3
        TrackBar2.Maximum = dane.Count + liczbaprognoz - 3
        TrackBar1.Value = 0
        TrackBar2.Value = 0
        tworz_wykres(0, 0)
    End Sub

    ''' <summary>
    ''' For dated data, writes each row's ListaDat entry into its header, widened to 131 pixels to
    ''' fit. Rows past the end of ListaDat, such as the totals row, get no label. Only the measured
    ''' height of the row number is used, to centre the text vertically.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        If daneZMT4 = True Then
            Dim RowNumber As String = e.RowIndex.ToString()
            Dim size As System.Drawing.SizeF = e.Graphics.MeasureString(RowNumber, Me.Font)
            DataGridView1.RowHeadersWidth = 131
            Dim brush As Brush = SystemBrushes.ControlText

            If e.RowIndex < ListaDat.Count Then
                e.Graphics.DrawString(ListaDat(e.RowIndex), Me.Font, brush, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
            End If

        End If
    End Sub

    ''' <summary>
    ''' On Delete, removes the entries of dane, and of ListaDat for dated data, at each selected
    ''' row's index, so the lists keep following the grid rows.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            For Each item In Me.DataGridView1.SelectedRows
                dane.RemoveAt(item.Cells(0).rowindex)
                If daneZMT4 = True Then
                    ListaDat.RemoveAt(item.Cells(0).rowindex)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Differences the series one level further. The first press saves column 0 into
    ''' danePrzedRoznicowaniem, and every level is recomputed from that copy rather than from the
    ''' previous level. The first d rows keep their original values, so the length is unchanged.
    ''' Each later row i gets (y(i) − y(i−1)) minus (y(i−j) − y(i−1−j)) for j = 1..d − 1. With d = 2
    ''' and y = 1, 4, 9, 16, rows 2 and 3 become 5 − 3 = 2 and 7 − 5 = 2.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' With the new-row line off, Rows.Count below counts data rows only.
        DataGridView1.AllowUserToAddRows = False
        If poziomRoznicowania = 0 Then
            danePrzedRoznicowaniem.Clear()

            For i = 0 To DataGridView1.Rows.Count - 1
                danePrzedRoznicowaniem.Add(DataGridView1.Rows(i).Cells(0).Value)
            Next

        End If

        poziomRoznicowania += 1
        DataGridView1.Rows.Clear()

        For i = 0 To poziomRoznicowania - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(i).Cells(0).Value = danePrzedRoznicowaniem(i)
        Next

        ' dane still has the original length here, equal to danePrzedRoznicowaniem's count.
        For i = poziomRoznicowania To dane.Count - 1
            DataGridView1.Rows.Add()
            Dim roznik As Double = 0

            For j = 0 To poziomRoznicowania - 1
                If j = 0 Then
                    roznik = danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j)
                Else
                    roznik = roznik - (danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j))
                End If
            Next
            DataGridView1.Rows(i).Cells(0).Value = roznik
        Next

        ' dane is rebuilt from the differenced grid, so the fit and the track bar limits use the
        ' differenced series.
        dane.Clear()

        For i = 0 To DataGridView1.Rows.Count - 1
            dane.Add(DataGridView1.Rows(i).Cells(0).Value)
        Next
        Label4.Text = poziomRoznicowania
    End Sub

    ''' <summary>
    ''' Starts the form with the series Form1 hands over in blad_ar, copied into dane and into
    ''' column 0, ready for Button1 to set the order.
    ''' </summary>
    Private Sub Form1_Ma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dane.Clear()
        DataGridView1.Rows.Clear()
        poziomRoznicowania = 0
        DataGridView1.Enabled = True
        DataGridView1.ColumnCount = 1
        DataGridView1.Columns(0).Name = "yi"
        DataGridView1.Columns(0).Width = 100

        Button1.Enabled = True
        Button14.Enabled = True
        Button2.Enabled = False
        Button5.Enabled = True
        Button12.Enabled = True

        For i = 0 To Form1.blad_ar.Count - 1
            dane.Add(Form1.blad_ar(i))
        Next

        For i = 0 To Form1.blad_ar.Count - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(i).Cells(0).Value = Form1.blad_ar(i)

        Next
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Shows Test_ar with the current series, differenced if Button12 was used.
        Test_ar.dane = dane
        Test_ar.Show()
    End Sub
End Class
