' Fits an autoregressive model AR(q) with an intercept to one numeric series by least squares,
' lays the calculation out in DataGridView1 and forecasts ahead. The series comes from a file
' (plain numbers, or open/high/low/close bars), the clipboard or drag and drop, and can be
' differenced or turned into log or relative changes. Button1 fixes the order and prepares the lag
' columns. Button4 builds the normal equations, inverts them with ludist and lusolve, writes
' fitted values, residuals and fit statistics, then chains forecasts into DataGridView2.
' NumericUpDown1 reruns only the forecasts and Button5 resets. The field dane mirrors column 0,
' prognozyOstateczne holds the data followed by the forecasts, and results are also handed to
' Form1.
Imports System.Windows.Forms.ListView
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Public Class Form1_Autoreg

    Public ostrzezenie As Boolean = False
    Private pozycja As Boolean = True
    ''' <summary>
    ''' Order of the model. Button1 sets it to q and Button4 raises it by one. After a fit it
    ''' therefore counts the coefficients a0..aq, and every later use subtracts 1 from it to get the
    ''' number of lags.
    ''' </summary>
    Public rzadregresji As Integer = 0
    Private filename As String

    ''' <summary>
    ''' Number of forecasts. It is read from NumericUpDown1 only while forecasts are being built, so
    ''' before that it holds the previous run's count (1 after a reset).
    ''' </summary>
    Public liczbaprognoz As Integer = 1

    ''' <summary>
    ''' Series used for recursive forecasting and for scaling the chart. It holds the column 0 data
    ''' values first, then each forecast appended as it is made, so every forecast reads its lags
    ''' from the end of this list.
    ''' </summary>
    Private prognozyOstateczne As New List(Of Double)
    ''' <summary>
    ''' The same chain on the untransformed scale: the snapshot danePrzedRoznicowaniem followed by
    ''' each level forecast. KotwicaPoziomu takes the anchor for the next step from it.
    ''' </summary>
    Private prognozyOstateczne_doroznicowania As New List(Of Double)

    Private records As New List(Of List(Of Double))
    ''' <summary>
    ''' True while the helper columns (lags, squares, products) are to be built in DataGridView1.
    ''' Button1 turns it off when its cell estimate reaches 65535, and CheckBox2 toggles it. The
    ''' sums for the equations are computed either way.
    ''' </summary>
    Private rec As Boolean = True
    ''' <summary>
    ''' Fitted values per data row, padded at the front by tworz_listy, followed by the forecasts of
    ''' each run.
    ''' </summary>
    Public prog As New List(Of Double)
    ''' <summary>
    ''' Current series as numbers. Every loader, paste, drop, transform and delete keeps it in step
    ''' with column 0 of DataGridView1.
    ''' </summary>
    Private dane As New List(Of Double)
    ''' <summary>
    ''' Coefficients of the last fit in order a0 (intercept) to aq. NumericUpDown1 and save option 5
    ''' read them.
    ''' </summary>
    Public MacierzOstateczna As New List(Of Double)


    ''' <summary>
    ''' Set once Start has run. Until then, changes to NumericUpDown1 do nothing.
    ''' </summary>
    Private kontrolerPrzycisnieciaOblicz As Boolean = False
    Private NumericUpDown1Value As Integer = 1

    ''' <summary>
    ''' True after an open/high/low/close load. Row headers then show dates from ListaDat, and
    ''' deleted rows are also removed from that list.
    ''' </summary>
    Private daneZMT4 As Boolean = False
    ''' <summary>
    ''' One date string per loaded bar, aligned by index with the grid rows.
    ''' </summary>
    Private ListaDat As New List(Of String)

    ''' <summary>
    ''' Bar lows, closes, opens and highs of a stock load. close1 becomes the series, and all four
    ''' feed the stock chart and its Y range.
    ''' </summary>
    Public low1 As New List(Of Double)
    Public close1 As New List(Of Double)
    Public open1 As New List(Of Double)
    Public high1 As New List(Of Double)

    ''' <summary>
    ''' Number of times Button12 has differenced the series. Above zero, forecasts get an extra
    ''' column mapped back to the untransformed scale.
    ''' </summary>
    Public poziomRoznicowania As Integer = 0
    ''' <summary>
    ''' Snapshot of column 0 taken before the first transform. All transforms are computed from it.
    ''' </summary>
    Public danePrzedRoznicowaniem As New List(Of Double)

    ''' <summary>
    ''' Tells tworz_wykres to draw and scale the stock series. Every transform clears it, because
    ''' the bars no longer match the transformed values.
    ''' </summary>
    Private danegieldowe As Boolean = False

    Private b1 As Double = 0
    Private b0 As Double = 0
    ''' <summary>
    ''' e_arg holds the mean residual and MAE_suma the mean absolute residual, both over the fitted
    ''' rows of the last fit.
    ''' </summary>
    Private e_arg As Double = 0
    Private MAE_suma As Double = 0

    Private wartosciusunieta As Double = 0

    ''' <summary>
    ''' Pivot magnitude below which ludist and lusolve report failure instead of dividing.
    ''' </summary>
    Const eps As Double = 1.0E-12
    ''' <summary>
    ''' Whether danePrzedRoznicowaniem already holds the snapshot for the current series.
    ''' </summary>
    Private danePoczatkowe As Boolean = False


    ''' <summary>
    ''' Counts of log-change (Button15) and relative-change (Button16) transforms, kept like
    ''' poziomRoznicowania. The forecasting in this form reads only poziomRoznicowania.
    ''' </summary>
    Public Przyrostylogarytmow As Integer = 0
    Public Przyrostywzgledny As Integer = 0


    ''' <summary>
    ''' Loads a series from a file the user picks. With CheckBox3 checked the file is read as bars
    ''' and the closes become the series; otherwise its numbers go straight into column 0. In both
    ''' cases the grid is reduced to a single column yi and the follow-up buttons are enabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' New data: the series before transforming is captured afresh and the transforms count
        ' from zero, as poziomRoznicowania does below.
        danePrzedRoznicowaniem.Clear()
        danePoczatkowe = False
        Przyrostylogarytmow = 0
        Przyrostywzgledny = 0

        If CheckBox3.Checked = True Then 'czy dane są z giełdy 
            poziomRoznicowania = 0
            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "yi"
            DataGridView1.Columns(0).Width = 100

            WczytajDane.Filter = "csv files|;*.csv;*.txt"
            WczytajDane.Title = "Select a csv file"
            WczytajDane.FileName = ""

            ' A failure while reading skips the button enabling that follows and is shown in a
            ' message box.
            Try
                With WczytajDane
                    If .ShowDialog() = DialogResult.OK Then
                        danegieldowe = True
                        DataGridView1.Rows.Clear()
                        filename = .FileName
                        ' The bar lists are emptied first, because TworzTabele_MT4 appends to
                        ' them.
                        ListaDat.Clear()
                        low1.Clear()
                        close1.Clear()
                        open1.Clear()
                        high1.Clear()
                        TworzTabele_MT4(filename)
                        daneZMT4 = True
                        Button1.Enabled = True
                        Button14.Enabled = True
                        Button2.Enabled = False
                        Button5.Enabled = True
                        DataGridView1.Enabled = True

                    End If
                End With
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try

        Else

            poziomRoznicowania = 0
            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "yi"
            DataGridView1.Columns(0).Width = 100


            WczytajDane.Filter = "csv files|;*.csv;*.txt"
            WczytajDane.Title = "Select a csv file"
            WczytajDane.FileName = ""

            Try
                With WczytajDane
                    If .ShowDialog() = DialogResult.OK Then
                        danegieldowe = False
                        DataGridView1.Rows.Clear()
                        filename = .FileName
                        TworzTabele(filename)
                        Button1.Enabled = True
                        Button14.Enabled = True
                        Button2.Enabled = False
                        Button5.Enabled = True
                        DataGridView1.Enabled = True


                    End If
                End With
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try

        End If



        ' The transform buttons are enabled even when the dialog was cancelled.
        Button12.Enabled = True
        Button15.Enabled = True
        Button16.Enabled = True

    End Sub

    ''' <summary>
    ''' Plain numbers: WypelnijDane receives the grid, the dane list and the numbers read from the
    ''' file.
    ''' </summary>
    Private Sub TworzTabele(ByVal filename As String)
        WypelnijDane(DataGridView1, dane, CzytajLiczby(filename))
    End Sub

    ''' <summary>
    ''' Each bar from CzytajMT4 is taken as open, high, low, close in positions 0 to 3. ListaDat is
    ''' passed to CzytajMT4 along with the file name. Only the closes go into the grid and dane.
    ''' </summary>
    Private Sub TworzTabele_MT4(ByVal filename As String)
        For Each slupek As Double() In CzytajMT4(filename, ListaDat)
            open1.Add(slupek(0))
            high1.Add(slupek(1))
            low1.Add(slupek(2))
            close1.Add(slupek(3))
        Next
        WypelnijDane(DataGridView1, dane, close1)
    End Sub

    ''' <summary>
    ''' Asks for the order q and prepares DataGridView1 for it. When the helper columns will fit, it
    ''' adds one read-only column per lag. It then enables the fitting, chart and forecast controls.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' The text from InputBox is converted implicitly to Integer; Anuluj, an empty answer or
        ' text that is not a number leaves the window as it was.
        Dim odpowiedz As String = InputBox("Wprowadź wartość regresji" + vbCrLf + "AR(q), q=", "AR(q), q=??")
        If CastAsNumber(odpowiedz) = False Then Exit Sub
        rzadregresji = odpowiedz


        ' Form1 receives the coefficient count q+1 (intercept included) and the order q for
        ' display.
        Form1.rzadregresjiAR = rzadregresji + 1
        Form1.Label3.Text = rzadregresji.ToString


        ' Old fitted and forecast values are dropped before a new fit.
        prog.Clear()

        Label1.Text = "Autoregresja poziomu: " + "" + rzadregresji.ToString
        Dim ilosc As Integer = dane.Count
        Dim x As Integer

        ' x ends as 1+2+...+(q-1) = q(q-1)/2, the number of pairwise lag-product columns Button4
        ' adds. For q=4, x=6.
        For i As Integer = rzadregresji - 1 To 1 Step -1

            x = x + i 'potrzebne do struktury danych

        Next

        ' Estimated cell count of the full layout, per row: the data column, 3q cells for lags,
        ' squares and products with y, four result cells, and x pair columns. For 1000 rows and
        ' q=5 this is 1000+15000+4000+10000 = 30000, so rec stays on. For q=12 it is 107000, so
        ' rec turns off. Once off, CheckBox2 is disabled as well, and nothing here turns rec back
        ' on.
        If ilosc * 2 >= 65535 Then
            rec = False
            CheckBox2.Enabled = False
        Else
            If ilosc * rzadregresji >= 65535 Then
                rec = False
                CheckBox2.Enabled = False
            Else
                If ilosc + ilosc * rzadregresji * 3 >= 65535 Then
                    rec = False
                    CheckBox2.Enabled = False
                Else
                    If ilosc + ilosc * rzadregresji * 3 + 4 * ilosc >= 65535 Then 'potrzebne do struktury danych
                        rec = False
                        CheckBox2.Enabled = False
                    Else
                        If ilosc + ilosc * rzadregresji * 3 + 4 * ilosc + x * ilosc >= 65535 Then
                            rec = False
                            CheckBox2.Enabled = False
                        Else

                        End If
                    End If
                End If
            End If

        End If
        ' Column 0 stays the data. Columns 1..q will hold the data shifted down by 1..q rows.
        If rec = True Then
            DataGridView1.ColumnCount = 1 + rzadregresji 'potrzebne do struktury danych

            For i As Integer = 1 To rzadregresji 'potrzebne
                DataGridView1.Columns(i).Name = "yi" + "-" + i.ToString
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

        NumericUpDown1.Enabled = True


    End Sub

    ''' <summary>
    ''' Fits the model. Sums for the normal equations X'X a = X'y are gathered over the rows t =
    ''' q..n-1, since the first q rows lack a full set of lags. The sums can also be shown in helper
    ''' columns with a totals row. The system is inverted, and the coefficients give fitted values,
    ''' residuals, statistics and forecasts. Start then stays disabled until a new order is chosen
    ''' with Button1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim res As DialogResult

        ' The whole form is disabled while computing. It is re-enabled at the end, also when the
        ' user declines or there are no data.
        Me.Enabled = False

        If rzadregresji > 150 Then
            res = MessageBox.Show("Jeśli rząd regresji jest bardzo duży, obliczenia mogą zająć trochę czasu. Jeśli uruchomisz obliczenia, miej cierpliwość, może ci się wydawać, że program nie działa, lecz obliczenia trwają. Na koniec zostaniesz poinformowany o czasie, jakim zajęły obliczenia.", "Uwaga!", MessageBoxButtons.YesNo)
        Else

            res = Windows.Forms.DialogResult.Yes

        End If



        If res = DialogResult.Yes Then

            Me.Cursor = Cursors.WaitCursor

            Form1.prognozy_AR.Clear()

            ' macierz is the (q+1)x(q+1) normal matrix: index 0 stands for the intercept, index i
            ' for lag i. macierzAB is its right-hand side.
            Dim macierz(rzadregresji, rzadregresji) As Double
            Dim macierzAB(rzadregresji) As Double
            MacierzOstateczna.Clear()
            Form1.macierzAR.Clear()

            Form1.DataGridView1.Rows.Clear()

            ' While user-added rows are allowed, the grid's blank new row counts as one, so one
            ' row or fewer means no data.
            If DataGridView1.Rows.Count <= 1 Then
                MsgBox("Nie wprowadzono danych.")


            Else


                Dim start As DateTime
                start = DateTime.Now

                ' From here on Rows.Count is the number n of data rows. After the totals row is
                ' added below, Rows.Count-2 is the last data row, and every later loop relies on
                ' that.
                DataGridView1.AllowUserToAddRows = False

                Form1.blad_ar.Clear()
                dane.Clear()
                Form1.dane_podst.Clear()
                Form1.roznicowany = poziomRoznicowania > 0
                ' Form1 gets the same snapshot list object, not a copy, together with the
                ' differencing level.
                Form1.danePrzedRoznicowaniemf1 = danePrzedRoznicowaniem
                Form1.poziomRoznicowaniaf1 = poziomRoznicowania
                Form1.Button2.Enabled = True
                ' The grid now gets the totals row and rzadregresji counts the intercept: the next
                ' fit starts again from Start.
                Button4.Enabled = False


                ' dane is refreshed from column 0 so that edits made in the grid are included;
                ' each cell value is converted to Double on the way.
                For h As Integer = 0 To DataGridView1.Rows.Count - 1

                    dane.Add(DataGridView1.Rows(h).Cells(0).Value)
                    Form1.dane_podst.Add(DataGridView1.Rows(h).Cells(0).Value)

                Next


                ' kk ends equal to n, which is the index the totals row will get.
                Dim kk As Integer = 0
                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    kk = kk + 1

                Next

                Dim suma As Double = 0
                ' Sum of y over t = q..n-1, the observations that have all q lags. It is the first
                ' right-hand-side entry and also the basis of the mean used for R^2.
                For i As Integer = rzadregresji To DataGridView1.Rows.Count - 1

                    suma += DataGridView1.Rows(i).Cells(0).Value
                    DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.Bisque

                Next

                'tutaj będziemy wylicząć 
                macierzAB(0) = suma 'macierzAB oznacza macierz b w równaiu liniowym Ax=b

                DataGridView1.Rows.Add()
                DataGridView1.Rows(kk).Cells(0).Value = suma

                DataGridView1.Rows(kk).Cells(0).Style.BackColor = Color.Coral

                If rec = True Then
                    DataGridView1.ColumnCount = DataGridView1.ColumnCount + rzadregresji
                End If

                ' Entry (0,0) is n-q, the count of fitted observations, which is the sum of the
                ' intercept's column of ones.
                macierz(0, 0) = kk - rzadregresji


                '----------------przesuwanie wszystkiego o liczbę wstecz---------------------

                Dim row0 As New Dictionary(Of Integer, List(Of Double))
                ' For each lag i, row0(i) collects y(0)..y(n-1-i), the value i rows back for t =
                ' i..n-1. Skipping its first q-i entries leaves lag i for t = q..n-1, whose sum
                ' fills the intercept row and column. Example with q=1 and y = 1,2,3,4: lag 1 sums
                ' 1+2+3 = 6.
                For i As Integer = 1 To rzadregresji

                    Dim suma2 As Double = 0
                    Dim lista As New List(Of Double)
                    row0.Add(i, New List(Of Double))
                    For j As Integer = i To DataGridView1.Rows.Count - 2
                        If rec = True Then
                            DataGridView1.Rows(j).Cells(i).Value = DataGridView1.Rows(j - i).Cells(0).Value 'dane odpowiednio przesunięte


                        End If
                        lista.Add(DataGridView1.Rows(j - i).Cells(0).Value)
                        row0(i).Add(DataGridView1.Rows(j - i).Cells(0).Value)
                    Next
                    If rec = True Then
                        For j As Integer = rzadregresji To DataGridView1.Rows.Count - 2
                            DataGridView1.Rows(j).Cells(i).Style.BackColor = Color.LightGray
                        Next
                    End If

                    For l As Integer = (rzadregresji - i) To lista.Count - 1

                        suma2 += lista(l)

                    Next


                    macierz(i, 0) = suma2
                    macierz(0, i) = suma2

                    If rec = True Then
                        DataGridView1.Rows(kk).Cells(i).Value = suma2
                        DataGridView1.Rows(kk).Cells(i).Style.BackColor = Color.Coral
                    End If

                Next


                '-------------------------------dodwanie kwadratów-----------------------------
                If rec = True Then
                    Dim licznik As Integer = 1

                    ' Squares columns are the last q columns; column i squares lag licznik. Rows
                    ' before q are filled too, but only rows from q on are summed and coloured,
                    ' matching the fitted range.
                    For i As Integer = (DataGridView1.ColumnCount - rzadregresji) To (DataGridView1.ColumnCount - 1)
                        Dim suma4 As Double = 0
                        DataGridView1.Columns(i).Width = 60
                        DataGridView1.Columns(i).Name = "(yi-" + licznik.ToString + ")^2"
                        DataGridView1.Columns(i).ReadOnly = True

                        For j As Integer = licznik To (DataGridView1.Rows.Count - 2)
                            DataGridView1.Rows(j).Cells(i).Value = DataGridView1.Rows(j).Cells(licznik).Value ^ 2
                        Next

                        For j As Integer = rzadregresji To (DataGridView1.Rows.Count - 2)
                            suma4 += DataGridView1.Rows(j).Cells(licznik).Value ^ 2
                            DataGridView1.Rows(j).Cells(i).Style.BackColor = Color.LightBlue
                        Next

                        DataGridView1.Rows(kk).Cells(i).Value = suma4
                        DataGridView1.Rows(kk).Cells(i).Style.BackColor = Color.Coral
                        licznik += 1

                    Next
                End If


                ' Diagonal of the normal matrix: the sum of squared lag j1 over t = q..n-1. It is
                ' taken from column 0 directly, so it does not depend on rec. For y = 1,2,3,4 and
                ' q=1: 1+4+9 = 14.
                For j1 As Integer = 1 To rzadregresji
                    Dim suma4 As Double = 0
                    Dim lista As New List(Of Double)

                    For i As Integer = j1 To (DataGridView1.Rows.Count - 2)

                        lista.Add(DataGridView1.Rows(i - j1).Cells(0).Value)
                    Next


                    For l As Integer = (rzadregresji - j1) To (lista.Count - 1)

                        suma4 += lista(l) ^ 2

                    Next
                    macierz(j1, j1) = suma4 'przekątna macierzy współczynników
                    'macierz kwadratowa z przekątną
                Next

                '--------------------------------- dodwanie y(i)*(y(i)-1)-------------

                If rec = True Then
                    ' Second block of q columns: y times each lag. These are for display only;
                    ' macierzAB is computed separately below.
                    DataGridView1.ColumnCount = DataGridView1.ColumnCount + rzadregresji
                    Dim licznik2 As Integer = 1

                    For i As Integer = (DataGridView1.ColumnCount - rzadregresji) To (DataGridView1.ColumnCount - 1)
                        Dim suma5 As Double = 0
                        DataGridView1.Columns(i).Width = 60
                        DataGridView1.Columns(i).Name = "yi*(yi-" + licznik2.ToString + ")"
                        DataGridView1.Columns(i).ReadOnly = True
                        For j As Integer = licznik2 To (DataGridView1.Rows.Count - 2)
                            DataGridView1.Rows(j).Cells(i).Value = DataGridView1.Rows(j).Cells(0).Value * DataGridView1.Rows(j).Cells(licznik2).Value
                        Next

                        For j As Integer = rzadregresji To (DataGridView1.Rows.Count - 2)

                            suma5 += DataGridView1.Rows(j).Cells(0).Value * DataGridView1.Rows(j).Cells(licznik2).Value
                            DataGridView1.Rows(j).Cells(i).Style.BackColor = Color.LightGreen
                        Next

                        DataGridView1.Rows(kk).Cells(i).Value = suma5
                        DataGridView1.Rows(kk).Cells(i).Style.BackColor = Color.Coral
                        licznik2 += 1

                    Next
                End If


                'obliczmy b 


                Dim licznik1 As Integer = 1

                ' Right-hand-side entry i is the sum over t = q..n-1 of y(t)*y(t-i). For y =
                ' 1,2,3,4 and q=1: 2*1+3*2+4*3 = 20.
                For j3 As Integer = 1 To rzadregresji

                    Dim suma6 As Double = 0

                    For j As Integer = rzadregresji To (DataGridView1.Rows.Count - 2)

                        suma6 += DataGridView1.Rows(j).Cells(0).Value * DataGridView1.Rows(j - licznik1).Cells(0).Value


                    Next
                    macierzAB(licznik1) = suma6

                    licznik1 += 1
                Next

                'przesunięcia individ.

                If rec = True Then
                    ' Display-only columns for every pair of lags a<b. For g = q-1 down to 1, g
                    ' new columns hold lag q-g times each later lag. For q=3 that adds 2 then 1
                    ' columns, matching x = 3 from Button1.
                    For g As Integer = rzadregresji - 1 To 1 Step -1
                        DataGridView1.ColumnCount = DataGridView1.ColumnCount + g
                        For l2 As Integer = 1 To g
                            Dim suma10 As Double = 0
                            DataGridView1.Columns.Item(DataGridView1.ColumnCount - l2).Width = 80
                            DataGridView1.Columns.Item(DataGridView1.ColumnCount - l2).Name = "yi" + "-" + (rzadregresji - g).ToString + " * " + "yi" + "-" + ((l2 + rzadregresji) - g).ToString
                            For g2 As Integer = l2 + rzadregresji - g To DataGridView1.Rows.Count - 2

                                DataGridView1.Rows(g2).Cells(DataGridView1.ColumnCount - l2).Value = DataGridView1.Rows(g2).Cells(rzadregresji - g).Value * DataGridView1.Rows(g2).Cells((l2 + rzadregresji) - g).Value

                            Next
                            For g2 As Integer = rzadregresji To DataGridView1.Rows.Count - 2

                                DataGridView1.Rows(g2).Cells(DataGridView1.ColumnCount - l2).Style.BackColor = Color.LightGoldenrodYellow
                                suma10 += DataGridView1.Rows(g2).Cells(rzadregresji - g).Value * DataGridView1.Rows(g2).Cells((l2 + rzadregresji) - g).Value
                            Next

                            DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - l2).Value = suma10
                            DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - l2).Style.BackColor = Color.Coral
                        Next

                    Next

                End If

                ' Trims the lag lists so that entry k of every row0(i) belongs to t = q+k; row0(q)
                ' already starts there. Each list then has n-q entries.
                For i As Integer = 1 To rzadregresji - 1
                    row0(i).RemoveRange(0, rzadregresji - i)
                Next


                ' Off-diagonal entries. With a = q-i and b = a+j, every pair 1 <= a < b <= q gets
                ' the sum of lag a times lag b. The value is written to both (a,b) and (b,a), so
                ' the matrix stays symmetric.
                For i As Integer = 0 To rzadregresji - 1
                    For j As Integer = 1 To i
                        Dim suma_k As Double = 0
                        For k As Integer = 0 To DataGridView1.Rows.Count - 2 - rzadregresji
                            suma_k += row0(rzadregresji - i)(k) * row0(j + (rzadregresji - i))(k)
                        Next
                        macierz(j + (rzadregresji - i), (rzadregresji - i)) = suma_k
                        macierz((rzadregresji - i), j + (rzadregresji - i)) = suma_k
                    Next
                Next

                '-------------------dodawanie y(i+1)-------------------
                rzadregresji = rzadregresji + 1 'potzrebne do struktury danych
                ' From here the system size handed to ludist and lusolve is q+1.
                Dim result(rzadregresji, rzadregresji) As Double
                Dim flaga As Integer
                ' ludist factors macierz in place; arrays are reference types, so ByVal still
                ' changes the caller's array. On success, result starts as the identity and
                ' lusolve turns each column k into column k of the inverse. Any tiny pivot sets
                ' flaga to 0 and leads to the failure message. Example: the constant series
                ' 5,5,5,5 with q=1 gives [3 15; 15 75], whose second pivot is 75-5*15 = 0, so the
                ' fit fails.
                If ludist(rzadregresji, macierz) = 1 Then
                    For i As Integer = 0 To rzadregresji
                        For j As Integer = 0 To rzadregresji
                            result(i, j) = 0
                        Next
                        result(i, i) = 1
                    Next

                    flaga = 1
                    For k As Integer = 0 To rzadregresji - 1
                        If lusolve(k, rzadregresji, macierz, result) = 0 Then
                            flaga = 0
                            Exit For
                        End If
                    Next
                Else
                    flaga = 0
                End If

                If flaga = 1 Then

                    Dim wspolczynniki(rzadregresji) As Double

                    ' Coefficients are the inverse times macierzAB. The loop reads result(j,i),
                    ' the transpose, which gives the same vector because the normal matrix and its
                    ' inverse are symmetric. For y = 1,2,3,4 and q=1, solving [3 6; 6 14] a = [9;
                    ' 20] gives a0 = 1 and a1 = 1.
                    For i As Integer = 0 To rzadregresji - 1
                        Dim suma4 As Double = 0
                        For j As Integer = 0 To rzadregresji - 1
                            suma4 += result(j, i) * macierzAB(j)
                        Next
                        wspolczynniki(i) = suma4
                        MacierzOstateczna.Add(suma4)
                        Form1.macierzAR.Add(suma4)
                    Next

                    For h As Integer = 0 To rzadregresji - 1

                        ' TextBox2 is appended to, not cleared here; Button5 empties it.
                        TextBox2.Text += "a" + h.ToString + "=" + Math.Round(wspolczynniki(h), 7).ToString + vbTab

                    Next


                    ' y*(i)
                    DataGridView1.ColumnCount = DataGridView1.ColumnCount + 2 'dwie dodatkowe kolumny dla danych y* i epsylonów
                    ' These are the two new last columns, y* (fitted) and e (residual). Two more
                    ' columns are added further down, after which these sit at ColumnCount-4 and
                    ' ColumnCount-3, which is where tworz_wykres and wyborZapisu look for them.
                    DataGridView1.Columns(DataGridView1.ColumnCount - 2).Name = "y*"
                    DataGridView1.Columns(DataGridView1.ColumnCount - 1).Name = "e"

                    Dim suma9 As Double = 0 'podstawianie słupków empirtycznych as y*

                    ' The fitted value for row q+x is a0 plus each coefficient times entry x of
                    ' its trimmed lag list, for x over the n-q fitted rows. In the example, rows
                    ' 1..3 get 1+1, 1+2, 1+3 = 2, 3, 4.
                    For x As Integer = 0 To DataGridView1.Rows.Count - 1 - rzadregresji

                        Dim suma8 As Double = 0
                        suma8 = wspolczynniki(0)

                        For j As Integer = 1 To rzadregresji - 1

                            suma8 += (wspolczynniki(j) * row0(j)(x))

                        Next
                        DataGridView1.Rows(rzadregresji - 1 + x).Cells(DataGridView1.ColumnCount - 2).Value = suma8
                        DataGridView1.Rows(rzadregresji - 1 + x).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.LightBlue
                        suma9 += suma8
                        ' Form1.prognozy_AR receives the same fitted values in row order.
                        Form1.prognozy_AR.Add(suma8)
                    Next

                    '------------------------zapis sumy----------
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 2).Value = suma9 'wypłenienie komórki sumą wartości prognoz
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.Coral
                    '---


                    ' epsylon|
                    Dim suma10 As Double = 0
                    Dim suma_mse As Double = 0
                    ' Residuals y - y* for rows q..n-1. Each goes to Form1.blad_ar and to column
                    ' e. suma10 sums the residuals and suma_mse sums their absolute values.
                    For s As Integer = rzadregresji - 1 To DataGridView1.Rows.Count - 2

                        Form1.blad_ar.Add(DataGridView1.Rows(s).Cells(0).Value - DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 2).Value)
                        DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 1).Value = DataGridView1.Rows(s).Cells(0).Value - DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 2).Value

                        suma10 += DataGridView1.Rows(s).Cells(0).Value - DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 2).Value
                        suma_mse += Math.Abs(DataGridView1.Rows(s).Cells(0).Value - DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 2).Value)
                        DataGridView1.Rows(s).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.LightBlue

                    Next

                    'zapis sumy
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 1).Value = suma10
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.Coral

                    ' tworz_listy has to run before the forecasts. It loads prognozyOstateczne
                    ' with the data the first forecast reads its lags from, and it reads y* while
                    ' that column is still second to last.
                    tworz_listy()


                    DataGridView1.Columns(DataGridView1.ColumnCount - 2).Width = 60
                    DataGridView1.Columns(DataGridView1.ColumnCount - 1).Width = 60


                    ' Display only: y* and e appear next to the data while keeping their column
                    ' indices.
                    DataGridView1.Columns(DataGridView1.ColumnCount - 2).DisplayIndex = 1
                    DataGridView1.Columns(DataGridView1.ColumnCount - 1).DisplayIndex = 2


                    ' Plain series: two columns, number and forecast. Forecast i is a0 plus each
                    ' coefficient times the value g places from the end of prognozyOstateczne. It
                    ' is then appended, so later forecasts feed on earlier ones. In the example
                    ' with y = 1,2,3,4, the forecasts are 5 and 6, numbered kk+i = 5 and 6.
                    If poziomRoznicowania = 0 Then

                        If DataGridView2.ColumnCount <> 2 Then
                            DataGridView2.ColumnCount = 2
                            DataGridView2.Columns(0).Name = "numer"
                            DataGridView2.Columns(1).Name = "prognoza" 'zawsze !!!!!!!!!!
                            DataGridView2.Columns(0).Width = 100
                            DataGridView2.Columns(1).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill


                        End If

                        DataGridView2.Rows.Clear()
                        liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)

                        For i As Integer = 1 To liczbaprognoz
                            DataGridView2.Rows.Add()
                            DataGridView2.Rows(i - 1).Cells(0).Value = (kk) + i

                            ' This local prog hides the field of the same name; the field is
                            ' reached as Me.prog.
                            Dim prog As Double = wspolczynniki(0)

                            For g As Integer = 1 To rzadregresji - 1

                                prog += (wspolczynniki(g) * prognozyOstateczne(prognozyOstateczne.Count - g))

                            Next

                            DataGridView2.Rows(i - 1).Cells(1).Value = prog
                            prognozyOstateczne.Add(prog)
                            Me.prog.Add(prog)

                        Next

                    Else

                        ' Transformed series: a third column is added for the forecast on the
                        ' untransformed scale.
                        If DataGridView2.ColumnCount <> 3 Then
                            DataGridView2.ColumnCount = 3
                            DataGridView2.Columns(0).Name = "numer"
                            DataGridView2.Columns(1).Name = "prognoza" 'zawsze !!!!!!!!!!
                            DataGridView2.Columns(2).Name = "prognoza" 'warunkowo
                            DataGridView2.Columns(0).Width = 100
                            DataGridView2.Columns(1).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill


                        End If


                        DataGridView2.Rows.Clear()

                        liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)


                        For i As Integer = 1 To liczbaprognoz

                            DataGridView2.Rows.Add()
                            DataGridView2.Rows(i - 1).Cells(0).Value = (kk) + i

                            ' Level forecast = last level value + forecast of the transformed
                            ' series, plus from level 2 on the last level's own earlier
                            ' differences, as Button12 took them away. Each new level is
                            ' appended, so the next step chains on it.
                            Dim prog_roznicowanie As Double = KotwicaPoziomu(prognozyOstateczne_doroznicowania, poziomRoznicowania)
                            Dim prog As Double = wspolczynniki(0)

                            For g As Integer = 1 To rzadregresji - 1

                                prog += (wspolczynniki(g) * prognozyOstateczne(prognozyOstateczne.Count - g))

                            Next

                            DataGridView2.Rows(i - 1).Cells(1).Value = prog
                            DataGridView2.Rows(i - 1).Cells(2).Value = prog_roznicowanie + prog
                            prognozyOstateczne_doroznicowania.Add(prog_roznicowanie + prog)
                            prognozyOstateczne.Add(prog)
                            Me.prog.Add(prog)

                        Next


                    End If


                    ' Two more columns: squared residuals, and the squared change of the residual
                    ' from the row before. Their sums give the Durbin-Watson statistic.
                    DataGridView1.ColumnCount = DataGridView1.ColumnCount + 2 'dwie dodatkowe kolumny dla danych e*i ((ei-e(i-1))^2)
                    DataGridView1.Columns(DataGridView1.ColumnCount - 2).Name = "e^2*"
                    DataGridView1.Columns(DataGridView1.ColumnCount - 1).Name = "(ei-e(i-1))^2"

                    Dim suma12 As Double = 0 'podstawianie słupków empirtycznych as e^2*

                    ' ColumnCount-3 is now the residual column.
                    For g3 As Integer = rzadregresji - 1 To DataGridView1.Rows.Count - 2
                        DataGridView1.Rows(g3).Cells(DataGridView1.ColumnCount - 2).Value = DataGridView1.Rows(g3).Cells(DataGridView1.ColumnCount - 3).Value ^ 2
                        suma12 += DataGridView1.Rows(g3).Cells(DataGridView1.ColumnCount - 3).Value ^ 2
                        DataGridView1.Rows(g3).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.LightBlue
                    Next
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 2).Value = suma12
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 2).Style.BackColor = Color.Coral
                    '-------
                    Dim suma13 As Double = 0 'podstawianie słupków empirtycznych as (ei-e(i-1))^2

                    ' Starts one row after the first fitted row, because row q has no fitted
                    ' predecessor. The residual is recomputed as column 0 minus y*
                    ' (ColumnCount-4).
                    For i3 As Integer = rzadregresji To DataGridView1.Rows.Count - 2
                        DataGridView1.Rows(i3).Cells(DataGridView1.ColumnCount - 1).Value = ((DataGridView1.Rows(i3).Cells(0).Value - DataGridView1.Rows(i3).Cells(DataGridView1.ColumnCount - 4).Value) - (DataGridView1.Rows(i3 - 1).Cells(0).Value - DataGridView1.Rows(i3 - 1).Cells(DataGridView1.ColumnCount - 4).Value)) ^ 2
                        DataGridView1.Rows(i3).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.LightBlue
                        suma13 += ((DataGridView1.Rows(i3).Cells(0).Value - DataGridView1.Rows(i3).Cells(DataGridView1.ColumnCount - 4).Value) - (DataGridView1.Rows(i3 - 1).Cells(0).Value - DataGridView1.Rows(i3 - 1).Cells(DataGridView1.ColumnCount - 4).Value)) ^ 2
                    Next
                    'zapis sumy

                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 1).Value = suma13
                    DataGridView1.Rows(kk).Cells(DataGridView1.ColumnCount - 1).Style.BackColor = Color.Coral


                    ' Full chart, nothing cut on either side.
                    tworz_wykres(0, 0)

                    ListView1.Columns(0).Width = 200
                    ListView1.Columns(1).Width = 250

                    ' kk becomes n-q, the number of fitted rows, which divides every average
                    ' below.
                    kk = kk - rzadregresji + 1

                    'wyliczenie bledu średniego prognoz ex-post

                    e_arg = suma10 / kk
                    MAE_suma = suma_mse / kk

                    Dim it3 As New ListViewItem("średnia wartość ε")
                    it3.SubItems.Add(e_arg)
                    ListView1.Items.Add(it3)

                    Dim it5 As New ListViewItem("Ilość użytych elementów")
                    it5.SubItems.Add(kk)
                    ListView1.Items.Add(it5)


                    Dim it6 As New ListViewItem("Statystyka Durbina-Watsona")
                    it6.SubItems.Add(suma13 / suma12)
                    ListView1.Items.Add(it6)

                    ' ys is the mean of y over the fitted rows, since suma covers t = q..n-1. R^2
                    ' is the spread of y* around ys divided by the spread of y around ys. A
                    ' perfect fit like the example gives 1.
                    Dim ys As Double = (suma / kk)
                    Dim licz As Double = 0
                    Dim mian As Double = 0

                    For i As Integer = rzadregresji - 1 To DataGridView1.Rows.Count - 2
                        licz += ((DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 4).Value - ys) ^ 2)
                    Next

                    For i As Integer = rzadregresji - 1 To DataGridView1.Rows.Count - 2
                        mian += ((DataGridView1.Rows(i).Cells(0).Value - ys) ^ 2)
                    Next

                    Dim it7 As New ListViewItem("Współczynnik determinacji R^2")
                    it7.SubItems.Add(licz / mian)
                    ListView1.Items.Add(it7)

                    'średnie odchylenie sie od prostej regresji

                    Dim it10 As New ListViewItem("Średnie odchylenie od prostej regresji (RMSA)")
                    ' Residual standard error with kk-2 as divisor, then its ratio to the mean of
                    ' y in percent. With kk = 2 the Double division yields Infinity or NaN instead
                    ' of raising an error.
                    it10.SubItems.Add(Math.Sqrt(suma12 / (kk - 2)))
                    ListView1.Items.Add(it10)

                    Dim it11 As New ListViewItem("Współczynnik zmienności losowej")
                    it11.SubItems.Add((((Math.Sqrt(suma12 / (kk - 2))) / (suma / kk)) * 100).ToString + " %")
                    ListView1.Items.Add(it11)


                    '----------błąd MAE--------------
                    Dim it12 As New ListViewItem("MAE")
                    it12.SubItems.Add(MAE_suma)
                    ListView1.Items.Add(it12)
                    '------------------
                    Dim ende As DateTime
                    ende = DateTime.Now

                    ' Elapsed time from just before the sums to the end of the statistics.
                    Dim liczba As TimeSpan = ende - start 'pomiar czasu obliczenia macierzy
                    MsgBox("Obliczenia trwały " + Math.Round(liczba.TotalMinutes, 1).ToString + " min.")


                Else
                    MsgBox("Nie udało się wyznaczyć macierzy odwrotnej")
                End If
            End If
            ' Runs after every attempt, with or without data and whether the fit succeeded or not.
            ' Forecasting, saving and the chart tools are enabled, and the transforms are locked
            ' until Reset.
            CheckBox2.Enabled = True
            kontrolerPrzycisnieciaOblicz = True

            Button3.Enabled = True


            Button10.Enabled = True

            Button11.Enabled = True

            Button12.Enabled = False
            Button15.Enabled = False
            Button16.Enabled = False

            Me.Cursor = Cursors.Arrow

        ElseIf res = Windows.Forms.DialogResult.No Then


        End If

        Me.Enabled = True


    End Sub

    ''' <summary>
    ''' Doolittle LU factorisation of the leading n x n block of A, in place and without row
    ''' exchanges. Multipliers of the unit lower factor go below the diagonal and the upper factor
    ''' on and above it. Returns 0 as soon as a pivot is smaller than eps in size, otherwise 1. For
    ''' [3 6; 6 14], the multiplier 6/3 = 2 is stored at (1,0) and (1,1) becomes 14-2*6 = 2.
    ''' </summary>
    Public Function ludist(ByVal n As Integer, ByVal A(,) As Double) As Integer
        Dim i, j, k As Integer

        For k = 0 To n - 1
            If Math.Abs(A(k, k)) < eps Then Return 0
            For i = k + 1 To n - 1
                A(i, k) /= A(k, k)
            Next

            For i = k + 1 To n - 1
                For j = k + 1 To n - 1
                    A(i, j) -= A(i, k) * A(k, j)
                Next
            Next
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Solves for column k of X in place using the factors from ludist. Forward substitution uses
    ''' the unit lower factor, so it needs no division; back substitution divides by the upper
    ''' diagonal. Starting from an identity column this yields column k of the inverse. With the
    ''' factors above and column [1,0], forward gives [1,-2], then back gives X(1,0) = -1 and X(0,0)
    ''' = (1+6)/3 = 7/3.
    ''' </summary>
    Public Function lusolve(ByVal k As Integer, ByVal n As Integer, ByVal A(,) As Double, ByVal X(,) As Double) As Integer
        Dim i, j As Integer
        Dim sum As Double

        For i = 1 To n - 1
            sum = 0.0
            For j = 0 To i - 1
                sum += A(i, j) * X(j, k)
            Next
            X(i, k) -= sum
        Next

        ' Returns 0 instead of dividing by a tiny pivot.
        If Math.Abs(A(n - 1, n - 1)) < eps Then Return 0

        X(n - 1, k) = X(n - 1, k) / A(n - 1, n - 1)

        For i = n - 2 To 0 Step -1
            sum = 0.0

            For j = i + 1 To n - 1
                sum += A(i, j) * X(j, k)
            Next

            If Math.Abs(A(i, i)) < eps Then Return 0
            X(i, k) -= sum
            X(i, k) /= A(i, i)
        Next

        Return 1
    End Function

    ''' <summary>
    ''' Prepares the lists and sliders after a fit. Column 0 up to the last data row goes into
    ''' prognozyOstateczne; Count-2 leaves out the totals row. With differencing, the snapshot seeds
    ''' the untransformed chain. The field prog gets one fitted value per data row, and its first
    ''' rzadregresji entries repeat the y* of row rzadregresji.
    ''' </summary>
    Private Sub tworz_listy()

        For g As Integer = 0 To DataGridView1.Rows.Count - 2

            prognozyOstateczne.Add(DataGridView1.Rows(g).Cells(0).Value)
        Next
        If poziomRoznicowania > 0 Then
            For g As Integer = 0 To danePrzedRoznicowaniem.Count - 1
                prognozyOstateczne_doroznicowania.Add(danePrzedRoznicowaniem(g))
            Next
        End If

        For i As Integer = 0 To DataGridView1.Rows.Count - 2


            If i < rzadregresji Then

                prog.Add(DataGridView1.Rows(rzadregresji).Cells(DataGridView1.ColumnCount - 2).Value) 'potrzebne dla ex_post

            Else

                prog.Add(DataGridView1.Rows(i).Cells(DataGridView1.ColumnCount - 2).Value) 'potrzebne dla ex_post

            End If
        Next

        ' Above 10000 points CheckBox4 is checked, which makes tworz_wykres skip drawing.
        ' liczbaprognoz here still holds its value from before this fit. The slider maxima bound
        ' how many points may be cut from each side.
        If (dane.Count + liczbaprognoz - 3) > 10000 Then
            CheckBox4.Checked = True
        End If
        TrackBar1.Maximum = dane.Count + liczbaprognoz - 2
        TrackBar2.Maximum = dane.Count + liczbaprognoz - 2

    End Sub

    ''' <summary>
    ''' Draws the data, the fitted values and, when nothing is cut on the right, the forecasts. The
    ''' window drops wartosc points from the left and wartosc2 from the right. Nothing is drawn
    ''' while CheckBox4 is checked. The Y axis is fitted to prognozyOstateczne (data and forecasts)
    ''' within the window, widened by the bar values for stock data.
    ''' </summary>
    Private Sub tworz_wykres(ByVal wartosc As Integer, ByVal wartosc2 As Integer)

        If CheckBox4.Checked = False Then

            '------------skalowanie wykresu------w osy Y-------
            Dim minY As Double = 0
            Dim maxY As Double = 0
            ' prognozyOstateczne(wartosc) must exist, so wartosc has to stay below the list's
            ' length.
            minY = prognozyOstateczne(wartosc)
            maxY = prognozyOstateczne(wartosc)

            For i As Integer = wartosc To prognozyOstateczne.Count - 1 - wartosc2
                If prognozyOstateczne.Item(i) < minY Then
                    minY = prognozyOstateczne.Item(i)
                ElseIf prognozyOstateczne.Item(i) < minY Then
                    minY = prognozyOstateczne.Item(i)
                End If

            Next
            For i As Integer = wartosc To prognozyOstateczne.Count - 1 - wartosc2
                If prognozyOstateczne.Item(i) > maxY Then
                    maxY = prognozyOstateczne.Item(i)
                ElseIf prognozyOstateczne.Item(i) > maxY Then
                    maxY = prognozyOstateczne.Item(i)
                End If

            Next


            Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N3"

            ' When the data count minus 3 minus both cuts is 20 or fewer, points are marked and
            ' labelled; otherwise the series are drawn as plain lines.
            If (dane.Count - 3) - wartosc - wartosc2 <= 20 Then

                Wykres2.Series(0).IsValueShownAsLabel = True
                Wykres2.Series(1).IsValueShownAsLabel = True


                Wykres2.Series(0).LabelFormat = "N4"
                Wykres2.Series(1).LabelFormat = "N4"

                Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                Wykres2.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square

                Wykres2.Series(0).MarkerSize = 5
                Wykres2.Series(1).MarkerSize = 5
            Else
                Wykres2.Series(0).IsValueShownAsLabel = False
                Wykres2.Series(1).IsValueShownAsLabel = False

                Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                Wykres2.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None

            End If



            Wykres2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Wykres2.Series(0).Points.Clear()
            Wykres2.Series(0).Name = "yt"
            Wykres2.Series(0).BorderWidth = 2
            Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Wykres2.Series(1).Points.Clear()
            Wykres2.Series(1).Color = Color.Red
            ' The legend shows the number of lags, rzadregresji-1.
            Wykres2.Series(1).Name = "y*t " + (rzadregresji - 1).ToString
            Wykres2.Series(1).BorderWidth = 2

            ' Stock data widen the Y range to every low, open, close and high in the window, and
            ' each bar is added. The stock chart type takes the Y values in the order high, low,
            ' open, close.
            If danegieldowe = True Then

                Wykres2.Series(2).IsVisibleInLegend = True
                Wykres2.Series(2).Name = "dane giełdowe"
                Wykres2.Series(2).Color = Color.Black
                Wykres2.Series(2).BorderWidth = 2
                Wykres2.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Stock
                Wykres2.Series(2).Points.Clear()

                'for petla zpiętla skalowania danych giełdowych w ose Y 
                For i As Integer = wartosc To low1.Count - 1 - wartosc2
                    If low1.Item(i) < minY Then
                        minY = low1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To low1.Count - 1 - wartosc2
                    If low1.Item(i) > maxY Then
                        maxY = low1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To open1.Count - 1 - wartosc2
                    If open1.Item(i) < minY Then
                        minY = open1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To open1.Count - 1 - wartosc2
                    If open1.Item(i) > maxY Then
                        maxY = open1.Item(i)
                    End If
                Next

                For i As Integer = wartosc To close1.Count - 1 - wartosc2
                    If close1.Item(i) < minY Then
                        minY = close1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To close1.Count - 1 - wartosc2
                    If close1.Item(i) > maxY Then
                        maxY = close1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To high1.Count - 1 - wartosc2
                    If high1.Item(i) < minY Then
                        minY = high1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To high1.Count - 1 - wartosc2
                    If high1.Item(i) > maxY Then
                        maxY = high1.Item(i)
                    End If

                Next

                For i As Integer = wartosc To high1.Count - 1 - wartosc2

                    Wykres2.Series(2).Points.AddXY(i, high1.Item(i), low1.Item(i), open1.Item(i), close1.Item(i))
                Next


            Else

                Wykres2.Series(2).IsVisibleInLegend = False

            End If

            'wpisywanie skalowania w ose Y
            Wykres2.ChartAreas(0).AxisY.Minimum = minY
            Wykres2.ChartAreas(0).AxisY.Maximum = maxY


            If TrackBar2.Value = 0 Then 'sprawdzanie czy jest wyświetlanie danych z bajerami (mama na myśli prognozy przsunięte)
                For i As Integer = wartosc To DataGridView1.Rows.Count - 2 - wartosc2
                    Wykres2.Series(0).Points.AddXY(i, Convert.ToDouble(DataGridView1(0, i).Value))
                Next
            Else
                For i As Integer = wartosc To DataGridView1.Rows.Count - 2 - wartosc2
                    Wykres2.Series(0).Points.AddXY(i, Convert.ToDouble(DataGridView1(0, i).Value))
                Next
            End If


            ' Fitted values come from ColumnCount-4, the y* column. Forecasts are added only when
            ' nothing is cut on the right. They go at x = forecast number - 1 so they continue the
            ' 0-based data index: with n = 4, the forecast numbered 5 lands at x = 4.
            If wartosc2 = 0 Then
                For i As Integer = wartosc To DataGridView1.Rows.Count - 2 - wartosc2
                    Wykres2.Series(1).Points.AddXY(i, DataGridView1(DataGridView1.ColumnCount - 4, i).Value)
                Next

                For i As Integer = 0 To liczbaprognoz - 1
                    Wykres2.Series(1).Points.AddXY(DataGridView2.Rows(i).Cells(0).Value - 1, DataGridView2.Rows(i).Cells(1).Value)
                Next


            Else

                For i As Integer = wartosc To DataGridView1.Rows.Count - 2 - wartosc2
                    Wykres2.Series(1).Points.AddXY(i, DataGridView1(DataGridView1.ColumnCount - 4, i).Value)
                Next


            End If


            Wykres2.Legends(0).Docking = DataVisualization.Charting.Docking.Top

        End If



    End Sub

    ''' <summary>
    ''' Shows the sum of the selected cells in TextBox1, skipping cells CastAsNumber rejects. An
    ''' exception only goes to the debug output.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        Try

            Dim selectedTotal As Double

            For Each gridSelectionRow As DataGridViewCell In DataGridView1.SelectedCells

                If CastAsNumber(gridSelectionRow.Value) = True Then

                    selectedTotal += gridSelectionRow.Value


                End If


            Next

            TextBox1.Text = selectedTotal
        Catch ex As Exception

            Debug.Print(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Tests whether a value converts to Double under the language's implicit conversion. The
    ''' assignment throws for text that is not a number, and the exception is turned into False.
    ''' </summary>
    Public Function CastAsNumber(ByVal CellValue As String) As Boolean
        Try
            Dim value As Double

            value = CellValue

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Form3_Autoreg.Show(Me)

    End Sub

    ''' <summary>
    ''' Saves one result chosen by code: 0 saves nothing, 1 the whole grid plus the statistics, 2
    ''' the fitted values (ColumnCount-4), 3 the residuals (ColumnCount-3), 4 the forecasts, 5 the
    ''' coefficients a0..aq one per line. The column codes assume the layout left by a successful
    ''' fit.
    ''' </summary>
    Public Sub wyborZapisu(ByVal zapis As Integer)

        Dim SaveFile As New SaveFileDialog
        With SaveFile
            .FileName = ""
            .Filter = "Text File|*.csv"

        End With
        If zapis = 0 Then
            Exit Sub
        ElseIf zapis = 1 Then

            If SaveFile.ShowDialog = DialogResult.OK Then

                data_to_txt(DataGridView1, SaveFile.FileName, ListView1)

            End If

        ElseIf zapis = 2 Then
            If SaveFile.ShowDialog = DialogResult.OK Then

                data_to_txt2(DataGridView1, SaveFile.FileName, DataGridView1.ColumnCount - 4)

            End If


        ElseIf zapis = 3 Then

            If SaveFile.ShowDialog = DialogResult.OK Then

                data_to_txt2(DataGridView1, SaveFile.FileName, DataGridView1.ColumnCount - 3)

            End If

        ElseIf zapis = 4 Then
            If SaveFile.ShowDialog = DialogResult.OK Then


                Dim Save As New StreamWriter(SaveFile.FileName, False)


                If DataGridView2.Columns.Count < 0 Then
                    Exit Sub
                End If


                If DataGridView2.Rows.Count < 0 Then
                    Exit Sub
                End If


                For x As Integer = 0 To DataGridView2.Rows.Count - 1


                    ' With differencing, the untransformed forecast in column 2 is saved;
                    ' otherwise the forecast in column 1.
                    If poziomRoznicowania > 0 Then

                        Save.Write(DataGridView2.Rows(x).Cells(2).Value)
                        Save.Write(Environment.NewLine)

                    Else

                        Save.Write(DataGridView2.Rows(x).Cells(1).Value)
                        Save.Write(Environment.NewLine)


                    End If

                Next

                Save.Close()

            End If
        ElseIf zapis = 5 Then

            If SaveFile.ShowDialog = DialogResult.OK Then


                Dim Save As New StreamWriter(SaveFile.FileName, False)


                For x As Integer = 0 To MacierzOstateczna.Count - 1


                    Save.Write(MacierzOstateczna(x))
                    Save.Write(Environment.NewLine)



                Next

                Save.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Tab-separated export, overwriting the file. It writes the header texts, then every grid row
    ''' including the totals row, then each ListView item with its sub-items joined by tabs.
    ''' </summary>
    Private Sub data_to_txt(ByVal dt As DataGridView, ByVal filename As String, ByVal lv As ListView)
        Dim Save As New StreamWriter(filename, False)

        If dt.Columns.Count < 0 Then
            Exit Sub
        End If


        If dt.Rows.Count < 0 Then
            Exit Sub
        End If

        For Each y As DataGridViewColumn In dt.Columns
            Save.Write(y.HeaderText + vbTab)

        Next

        Save.WriteLine()


        For x As Integer = 0 To dt.Rows.Count - 1

            For y As Integer = 0 To dt.Columns.Count - 1

                ' An empty cell concatenates as an empty field, so the tabs stay aligned.
                Save.Write(dt.Rows(x).Cells(y).Value & Chr(9))

            Next
            Save.Write(Environment.NewLine)

        Next

        ' zapis listview

        Dim slowniklistviewitem As New List(Of String)
        Dim obiekt As String


        For Each item As ListViewItem In lv.Items
            slowniklistviewitem.Clear()
            For i As Integer = 0 To item.SubItems.Count - 1
                slowniklistviewitem.Add(item.SubItems(i).Text)
            Next

            obiekt = String.Join(vbTab, slowniklistviewitem.ToArray)

            Save.WriteLine(obiekt)

        Next


        Save.Close()
    End Sub

    ''' <summary>
    ''' Writes one column, one value per line, from row rzadregresji-1 (the first fitted row, q,
    ''' after a fit) to the last data row. The totals row is left out.
    ''' </summary>
    Private Sub data_to_txt2(ByVal dt As DataGridView, ByVal filename As String, ByVal colum As Integer)
        Dim Save As New StreamWriter(filename, False)

        If dt.Columns.Count < 0 Then
            Exit Sub
        End If

        If dt.Rows.Count < 0 Then
            Exit Sub
        End If

        For x As Integer = rzadregresji - 1 To dt.Rows.Count - 2

            Save.Write(dt.Rows(x).Cells(colum).Value)

            Save.Write(Environment.NewLine)

        Next

        Save.Close()
    End Sub

    ''' <summary>
    ''' Reset. With CheckBox1 checked, the current column 0 values and the transform state are kept
    ''' and refilled into a fresh one-column grid. Otherwise the transform state is cleared too and
    ''' a new load is required. Either way all helper columns, forecasts, statistics and chart
    ''' points are removed, and the order goes back to 0.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button11.Enabled = False
        Button12.Enabled = True
        Button15.Enabled = True
        Button16.Enabled = True
        NumericUpDown1.Enabled = False


        If CheckBox1.Checked = False Then

            Button1.Enabled = False
            Button2.Enabled = True

            daneZMT4 = False
            DataGridView1.RowHeadersWidth = 41 'defaoultowa wartość
            poziomRoznicowania = 0
            danePrzedRoznicowaniem.Clear()
            danePoczatkowe = False
            Przyrostylogarytmow = 0
            Przyrostywzgledny = 0

        Else

            Button1.Enabled = True
            Button14.Enabled = True

        End If

        Dim list As New List(Of Double)
        Dim list2 As New List(Of Double)
        Dim nazwaColuminy As String

        If CheckBox1.Checked = True Then

            ' Count-2 leaves out the last row. After a fit that is the totals row, and while
            ' user-added rows are allowed it is the blank new row.
            For i As Integer = 0 To DataGridView1.Rows.Count - 2

                list.Add(DataGridView1.Rows(i).Cells(0).Value)

            Next


        End If

        ' The name of column 0 is kept across Columns.Clear so it can be restored.
        nazwaColuminy = DataGridView1.Columns(0).Name

        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()

        DataGridView2.Rows.Clear()

        ListView1.Items.Clear()

        Wykres2.Series(0).Points.Clear()

        Wykres2.Series(1).Points.Clear()

        Wykres2.Series(2).Points.Clear()

        Label1.Text = ""

        TextBox2.Text = ""

        DataGridView1.ColumnCount = 1

        DataGridView1.Columns(0).Name = nazwaColuminy

        DataGridView1.Columns(0).Width = 100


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
        Form1.macierzAR.Clear()

        kontrolerPrzycisnieciaOblicz = False
        NumericUpDown1Value = 1
        If CheckBox1.Checked = True Then

            For i As Integer = 0 To list.Count - 1
                DataGridView1.Rows.Add()
                DataGridView1.Rows(i).Cells(0).Value = list(i)
                dane.Add(list(i))


            Next

        End If


    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Ctrl+V on a cell would start editing it; the key is kept for DataGridView1_KeyUp.
        If keyData = (Keys.Control Or Keys.V) AndAlso DataGridView1.Focused Then Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Only Ctrl+V acts: the pasted text replaces the grid's rows.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp

        If Control.ModifierKeys = (Keys.Control) Then
            Select Case e.KeyCode
                Case Keys.X
                Case Keys.C
                Case Keys.V
                    If Clipboard.ContainsText() Then

                        Dim tekst As String = Clipboard.GetText()
                        Dim separator As String = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")
                        Dim data As String()

                        ' An empty separator splits on line breaks. Empty pieces, such as the one
                        ' after a final line break, are left out, as blank lines of a file are. Each
                        ' piece goes into column 0 as text and into dane as a number.
                        If separator = "" Then
                            data = tekst.Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
                        Else
                            data = tekst.Split(New String() {separator}, StringSplitOptions.RemoveEmptyEntries)
                        End If

                        DataGridView1.Rows.Clear()
                        For i As Integer = 0 To data.Length - 1
                            DataGridView1.Rows.Add()
                        Next


                        For i As Integer = 0 To data.Length - 1
                            DataGridView1.Rows(i).Cells(0).Value = data(i)
                        Next
                        ' With the blank new row present, Count-2 below is the last pasted row.
                        DataGridView1.AllowUserToAddRows = True
                        dane.Clear()
                        For i As Integer = 0 To DataGridView1.Rows.Count - 2
                            dane.Add(DataGridView1.Rows(i).Cells(0).Value)
                        Next
                    End If
                Case Keys.PageUp
                    MsgBox("tak")


            End Select
        End If
    End Sub


    ''' <summary>
    ''' Dropped text replaces the grid. It is split on line breaks with empty pieces kept. One row
    ''' fewer than the number of pieces is added, and the last piece is written to the grid's blank
    ''' new row; for text ending in a line break, that piece is the empty one.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim daneWkopiowanu As String = e.Data.GetData("Text").ToString

        Dim dane As String() = daneWkopiowanu.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

        DataGridView1.AllowUserToAddRows = True
        DataGridView1.Rows.Clear()

        For i As Integer = 0 To dane.Length - 2
            DataGridView1.Rows.Add()
        Next

        For i As Integer = 0 To dane.Length - 1
            DataGridView1.Rows(i).Cells(0).Value = dane(i)
        Next

        ' The field dane, hidden here by the pieces, follows the rows as a loaded file does.
        Me.dane.Clear()
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Me.dane.Add(DataGridView1.Rows(i).Cells(0).Value)
        Next


    End Sub

    ''' <summary>
    ''' Accepts only text drops, as a copy.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If e.Data.GetDataPresent("Text") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://autoregresja.example/index.php/program-do-obliczania-autoregresji-wyzszych-rzedow")
    End Sub

    ''' <summary>
    ''' Guards the forecast table of Form2_Autoreg against the cell limit:
    ''' (rzadregresji+2)*(liczbaprognoz+1) must stay below 65535. With rzadregresji = 11 (q = 10),
    ''' 5000 forecasts give 13*5001 = 65013 and pass, while 6000 give 78013 and are refused.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click


        If (rzadregresji + 2) * (liczbaprognoz + 1) >= 65535 Then

            MsgBox("Niestety ale liczba prognoz i liczba prognoz generują większą niż dopuszczalną liczbę komórek którą można wyświetlić w DatagridView, wybierz mniejszy rząd regresji lub mniejszą ilość prognoz. Aktualny stan wypełnienia komurek to: " + ((2 * liczbaprognoz + 1) + (rzadregresji * liczbaprognoz) + 1).ToString)

        Else
            Form2_Autoreg.Show()

        End If
    End Sub

    ''' <summary>
    ''' Checked means no helper columns are built; only the sums are computed.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            rec = False

        Else

            rec = True

        End If

    End Sub

    ''' <summary>
    ''' After a fit, rebuilds the forecasts for the new count from the stored coefficients. The
    ''' chains restart from the data rows (Count-2 leaves out the totals row), so repeated changes
    ''' do not stack forecasts. Numbering starts at n+1, as in Button4. Me.prog and the chart are
    ''' not touched; the chart shows the new forecasts on the next tworz_wykres call.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        If kontrolerPrzycisnieciaOblicz = True Then

            If poziomRoznicowania > 0 Then
                prognozyOstateczne.Clear()

                prognozyOstateczne_doroznicowania.Clear()
                Dim liczbawierszowwdatagrid As Integer = DataGridView1.Rows.Count - 1
                For i As Integer = 0 To DataGridView1.Rows.Count - 2
                    prognozyOstateczne.Add(DataGridView1.Rows(i).Cells(0).Value)
                    ' The snapshot is read at the same indices as the data rows, so it needs at
                    ' least as many entries.
                    prognozyOstateczne_doroznicowania.Add(danePrzedRoznicowaniem.Item(i))
                Next

                Me.DataGridView2.Rows.Clear()
                Me.liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)
                For i As Integer = 1 To Me.liczbaprognoz
                    Me.DataGridView2.Rows.Add()
                    Me.DataGridView2.Rows(i - 1).Cells(0).Value = (liczbawierszowwdatagrid) + i

                    Dim prog_roznicowanie As Double = KotwicaPoziomu(prognozyOstateczne_doroznicowania, poziomRoznicowania)
                    Dim prog As Double = MacierzOstateczna(0)

                    For g As Integer = 1 To rzadregresji - 1

                        prog += (MacierzOstateczna(g) * prognozyOstateczne(prognozyOstateczne.Count - g))

                    Next

                    Me.DataGridView2.Rows(i - 1).Cells(1).Value = prog
                    Me.DataGridView2.Rows(i - 1).Cells(2).Value = prog_roznicowanie + prog
                    prognozyOstateczne_doroznicowania.Add(prog_roznicowanie + prog)
                    prognozyOstateczne.Add(prog)

                Next
            Else
                prognozyOstateczne.Clear()

                Dim liczbawierszowwdatagrid As Integer = DataGridView1.Rows.Count - 1
                For i As Integer = 0 To DataGridView1.Rows.Count - 2
                    prognozyOstateczne.Add(DataGridView1.Rows(i).Cells(0).Value)
                Next

                Me.DataGridView2.Rows.Clear()
                Me.liczbaprognoz = Convert.ToInt32(NumericUpDown1.Value)
                For i As Integer = 1 To Me.liczbaprognoz
                    Me.DataGridView2.Rows.Add()
                    Me.DataGridView2.Rows(i - 1).Cells(0).Value = (liczbawierszowwdatagrid) + i


                    Dim prog As Double = MacierzOstateczna(0)

                    For g As Integer = 1 To rzadregresji - 1

                        prog += (MacierzOstateczna(g) * prognozyOstateczne(prognozyOstateczne.Count - g))

                    Next

                    Me.DataGridView2.Rows(i - 1).Cells(1).Value = prog
                    prognozyOstateczne.Add(prog)

                Next


            End If


        End If
    End Sub



    ''' <summary>
    ''' Cuts one more point on the left and redraws, as long as the cuts on both sides stay below n
    ''' + liczbaprognoz - 2. Label5 shows X1 = n + liczbaprognoz - 1 - TrackBar1, and X2 the same
    ''' way. With n = 100, 5 forecasts and TrackBar1 = 10, X1 = 94.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then

            If TrackBar1.Value <> TrackBar1.Maximum Then

                TrackBar1.Value += 1
                tworz_wykres(TrackBar1.Value, TrackBar2.Value)
                Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Cuts one point less on the left, down to no cut.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then

            If TrackBar1.Value <> 0 Then
                TrackBar1.Value -= 1
                tworz_wykres(TrackBar1.Value, TrackBar2.Value)
                Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Cuts one point less on the right, down to zero; at zero the forecasts are drawn again.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then

            If TrackBar2.Value <> 0 Then
                TrackBar2.Value -= 1
                tworz_wykres(TrackBar1.Value, TrackBar2.Value)
                Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Cuts one more point on the right; any cut on the right hides the forecasts.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TrackBar1.Value + TrackBar2.Value < dane.Count + liczbaprognoz - 2 Then

            If TrackBar2.Value <> TrackBar2.Maximum Then
                TrackBar2.Value += 1
                tworz_wykres(TrackBar1.Value, TrackBar2.Value)
                Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
            End If

        Else

        End If
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
    End Sub

    Private Sub TrackBar2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged
    End Sub

    ''' <summary>
    ''' Resets the view: both sliders go to 0 with maxima n + liczbaprognoz - 3, and the full chart
    ''' is drawn.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TrackBar1.Maximum = dane.Count + liczbaprognoz - 3
        TrackBar2.Maximum = dane.Count + liczbaprognoz - 3

        TrackBar1.Value = 0
        TrackBar2.Value = 0

        tworz_wykres(0, 0)
        Me.Label5.Text = "X1: " & (dane.Count + liczbaprognoz - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & (dane.Count + liczbaprognoz - 1 - TrackBar2.Value).ToString
    End Sub

    ''' <summary>
    ''' For bar data, paints each row's date into its row header, widened to 131; Button5 sets the
    ''' width back. Rows beyond ListaDat get no date.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint


        If daneZMT4 = True Then
            Dim strRowNumber As String = e.RowIndex.ToString()

            Dim sizeF As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
            DataGridView1.RowHeadersWidth = 131
            Dim b As System.Drawing.Brush = SystemBrushes.ControlText

            If e.RowIndex < ListaDat.Count Then

                e.Graphics.DrawString(ListaDat(e.RowIndex), Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - sizeF.Height) / 2))
            End If

        End If
    End Sub

    ''' <summary>
    ''' On Delete, removes the selected rows' entries from dane (and from ListaDat for bar data) so
    ''' the lists keep matching the rows.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown


        If e.KeyCode = Keys.Delete Then

            For Each row As Object In DataGridView1.SelectedRows 'deleted selectedrows

                dane.RemoveAt(row.Cells(0).rowindex)
                If daneZMT4 = True Then
                    ListaDat.RemoveAt(row.Cells(0).rowindex)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Differencing at level poziomRoznicowania. The first level rows keep snapshot values. Row i
    ''' gets its first difference minus the first differences of the rows before it, one more per
    ''' level. Snapshot 10, 12, 15, 19 gives 10, 2, 3, 4 at level 1, and 10, 12, 1, 1 at level 2
    ''' (15-24+10 and 19-30+12).
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        danegieldowe = False
        DataGridView1.AllowUserToAddRows = False

        ' The untransformed series is captured once for each new series. Every later transform
        ' from this button, Button15 or Button16 is rebuilt from this snapshot, not from the grid.
        If danePoczatkowe = False Then

            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                danePrzedRoznicowaniem.Add(DataGridView1.Rows(i).Cells(0).Value)


            Next
            danePoczatkowe = True
        End If

        poziomRoznicowania += 1

        DataGridView1.Rows.Clear()

        'zapis pierwszych puktów które nie podlegają przekształceniu
        For i As Integer = 0 To poziomRoznicowania - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(i).Cells(0).Value = danePrzedRoznicowaniem(i)


        Next

        ' dane.Count equals the snapshot length here, since dane was last filled from rows of the
        ' same count.
        For i As Integer = poziomRoznicowania To dane.Count - 1

            DataGridView1.Rows.Add()
            Dim suma As Double = 0
            For j As Integer = 0 To poziomRoznicowania - 1

                If j = 0 Then
                    suma = danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j)

                Else
                    suma -= (danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j))
                End If

            Next
            DataGridView1.Rows(i).Cells(0).Value = suma
        Next

        dane.Clear()
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            dane.Add(DataGridView1.Rows(i).Cells(0).Value)


        Next

        Label4.Text = poziomRoznicowania

    End Sub

    ''' <summary>
    ''' Log changes from the snapshot: ln(d_i / d_(i-1)), where further levels subtract the log
    ''' changes of earlier rows as Button12 does. 100 followed by 110 gives ln 1.1 ≈ 0.0953. A zero
    ''' or negative value yields -Infinity or NaN from Math.Log instead of an error.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        danegieldowe = False
        DataGridView1.AllowUserToAddRows = False

        If danePoczatkowe = False Then

            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                danePrzedRoznicowaniem.Add(DataGridView1.Rows(i).Cells(0).Value)


            Next
            danePoczatkowe = True
        End If

        Przyrostylogarytmow += 1

        DataGridView1.Rows.Clear()

        'zapis pierwszych puktów które nie podlegają przekształceniu
        For i As Integer = 0 To Przyrostylogarytmow - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(i).Cells(0).Value = danePrzedRoznicowaniem(i)


        Next

        For i As Integer = Przyrostylogarytmow To dane.Count - 1

            DataGridView1.Rows.Add()
            Dim suma As Double = 0
            For j As Integer = 0 To Przyrostylogarytmow - 1

                If j = 0 Then
                    suma = Math.Log(danePrzedRoznicowaniem(i - j) / danePrzedRoznicowaniem(i - 1 - j))

                Else
                    suma -= Math.Log(danePrzedRoznicowaniem(i - j) / danePrzedRoznicowaniem(i - 1 - j))
                End If

            Next
            DataGridView1.Rows(i).Cells(0).Value = suma
        Next

        dane.Clear()
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            dane.Add(DataGridView1.Rows(i).Cells(0).Value)


        Next
    End Sub

    ''' <summary>
    ''' Relative changes from the snapshot: (d_i - d_(i-1)) / d_(i-1), where further levels subtract
    ''' earlier rows' relative changes. 100 followed by 110 gives 0.1. A zero previous value gives
    ''' Infinity or NaN.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        danegieldowe = False
        DataGridView1.AllowUserToAddRows = False

        If danePoczatkowe = False Then

            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                danePrzedRoznicowaniem.Add(DataGridView1.Rows(i).Cells(0).Value)


            Next
            danePoczatkowe = True
        End If

        Przyrostywzgledny += 1

        DataGridView1.Rows.Clear()

        'zapis pierwszych puktów które nie podlegają przekształceniu
        For i As Integer = 0 To Przyrostywzgledny - 1
            DataGridView1.Rows.Add()
            DataGridView1.Rows(i).Cells(0).Value = danePrzedRoznicowaniem(i)


        Next

        For i As Integer = Przyrostywzgledny To dane.Count - 1

            DataGridView1.Rows.Add()
            Dim suma As Double = 0
            For j As Integer = 0 To Przyrostywzgledny - 1

                If j = 0 Then
                    suma = ((danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j)) / danePrzedRoznicowaniem(i - 1 - j))

                Else
                    suma -= ((danePrzedRoznicowaniem(i - j) - danePrzedRoznicowaniem(i - 1 - j)) / danePrzedRoznicowaniem(i - 1 - j))
                End If

            Next
            DataGridView1.Rows(i).Cells(0).Value = suma
        Next

        dane.Clear()
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            dane.Add(DataGridView1.Rows(i).Cells(0).Value)


        Next

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Form4_Autoreg.Show()
    End Sub


    ''' <summary>
    ''' The form starts disabled and Form4_Autoreg is shown over it. Form1 is told the series is not
    ''' differenced.
    ''' </summary>
    Private Sub Form1_Autoreg_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Form1.roznicowany = False
        Me.Enabled = False
        Form4_Autoreg.Show()

    End Sub

    ''' <summary>
    ''' Hands Test_ar the current series and shows it.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Test_ar.dane = dane
        Test_ar.Show()
    End Sub


    ''' <summary>
    ''' After a drag, redraws if the two cuts leave more than two data points; otherwise steps this
    ''' slider back by one. This limit counts only data, not forecasts.
    ''' </summary>
    Private Sub TrackBar1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp
        If TrackBar1.Value + TrackBar2.Value < dane.Count - 2 Then

            tworz_wykres(TrackBar1.Value, TrackBar2.Value)

        Else
            TrackBar1.Value -= 1
        End If

    End Sub

    Private Sub TrackBar2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackBar2.MouseUp
        If TrackBar1.Value + TrackBar2.Value < dane.Count - 2 Then

            tworz_wykres(TrackBar1.Value, TrackBar2.Value)

        Else
            TrackBar2.Value -= 1
        End If
    End Sub

    ''' <summary>
    ''' Zooms to the end. The left cut is Maximum minus the forecast rows minus 5, with nothing cut
    ''' on the right, so the forecasts show. With Maximum 102 and 5 forecast rows, 92 points are
    ''' cut. CheckBox4 is checked only while TrackBar1.Value is assigned, then cleared again.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click

        If CheckBox4.Checked = False Then

            tworz_wykres(TrackBar1.Maximum - DataGridView2.Rows.Count - 5, 0)
            CheckBox4.Checked = True
            TrackBar1.Value = TrackBar1.Maximum - DataGridView2.Rows.Count - 5
            CheckBox4.Checked = False

            Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString

        End If


    End Sub

    ''' <summary>
    ''' Keeps Label5 current while dragging; the chart is redrawn on MouseUp.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar1.Scroll
        Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
    End Sub

    Private Sub TrackBar2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar2.Scroll
        Me.Label5.Text = "X1: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar1.Value).ToString & vbCrLf & "X2: " & ((dane.Count + liczbaprognoz) - 1 - TrackBar2.Value).ToString
    End Sub


End Class
