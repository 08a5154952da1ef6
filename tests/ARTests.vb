''' <summary>
''' The AR window, Form1_Autoreg, opened from the main window as the user opens it.
''' </summary>
Public Class ARTests
    ''' <summary>
    ''' Opens the AR window from the main window, closes the author window and loads the file (the
    ''' next answer).
    ''' </summary>
    Public Shared Function OtworzAR(Optional ByVal mt4 As Boolean = False) As Form1_Autoreg
        My.Forms.Form1.Show()
        ' Button1 of the main window opens the AR window together with the author window. The
        ' author window keeps the AR window disabled until it closes, so it is closed before
        ' Button2 loads the file.
        My.Forms.Form1.Button1.PerformClick()
        Dim okno = My.Forms.Form1_Autoreg
        My.Forms.Form4_Autoreg.Close()
        ' CheckBox3 picks the MetaTrader 4 reader for Button2: with it the grid gets each bar's
        ' close, and without it one number per line.
        okno.CheckBox3.Checked = mt4
        okno.Button2.PerformClick()
        Return okno
    End Function

    ''' <summary>
    ''' Each statistic is read from the second column of a ListView1 row. Percentage values end in "
    ''' %", which is stripped before CDbl. The tests address the statistics by position.
    ''' </summary>
    Private Shared Function Statystyki(ByVal okno As Form1_Autoreg) As List(Of Double)
        Return okno.ListView1.Items.Cast(Of ListViewItem)().Select(Function(w) CDbl(w.SubItems(1).Text.Replace(" %", ""))).ToList()
    End Function

    <Fact>
    Public Sub Okno_autora_blokuje_okno_AR_do_zamkniecia_a_Tworca_pokazuje_je_znowu()
        Uruchom(Sub()
                    My.Forms.Form1.Show()
                    My.Forms.Form1.Button1.PerformClick()
                    Assert.False(My.Forms.Form1_Autoreg.Enabled)
                    Assert.True(My.Forms.Form4_Autoreg.Visible)
                    My.Forms.Form4_Autoreg.Close()
                    Assert.True(My.Forms.Form1_Autoreg.Enabled)
                    ' Button13 brings the author window back after it was closed.
                    Kliknij(My.Forms.Form1_Autoreg, "Button13")
                    Assert.True(My.Forms.Form4_Autoreg.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub Wczytaj_dane_czyta_liczby_i_eksport_MT4()
        Uruchom(Sub()
                    ' The decimal separator is the current culture's, because the plain reader
                    ' parses with CDbl in that culture. The blank line is skipped, so three values
                    ' remain.
                    Wpisz(Plik("1" & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "5", "", "2", "3"))
                    Dim okno = OtworzAR()
                    Assert.Equal({1.5, 2.0, 3.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    ' The new-row placeholder stays on after loading, as WypelnijDane sets it.
                    Assert.True(okno.DataGridView1.AllowUserToAddRows)
                    Assert.Equal({1.5, 2.0, 3.0}, CType(Pole(okno, "dane"), List(Of Double)))
                End Sub)
        Uruchom(Sub()
                    ' The grid takes each bar's close, for example 1.36710 for the first bar. The
                    ' date list joins Date and Time with a space.
                    Wpisz(Plik("2014.01.02,00:00,1.37550,1.37750,1.36700,1.36710,2395",
                               "2014.01.03,00:00,1.36710,1.36880,1.35840,1.35880,2480",
                               "2014.01.06,00:00,1.35880,1.36500,1.35600,1.36270,2300",
                               "2014.01.07,00:00,1.36270,1.36600,1.35900,1.36000,2100"), "1")
                    Dim okno = OtworzAR(mt4:=True)
                    Assert.Equal({1.3671, 1.3588, 1.3627, 1.36}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    Assert.Equal("2014.01.03 00:00", CType(Pole(okno, "ListaDat"), List(Of String))(1))
                    Kliknij(okno, "Button1", "Button4")
                    ' Series(2) holds the bars after Oblicz. The second point's Y values are that
                    ' bar's High, Low, Open and Close (1.36880, 1.35840, 1.36710, 1.35880), not
                    ' the order of the file.
                    Dim gielda = okno.Wykres2.Series(2).Points
                    Assert.Equal(4, gielda.Count)
                    Assert.Equal({1.3688, 1.3584, 1.3671, 1.3588}, gielda(1).YValues)
                End Sub)
    End Sub

    <Fact>
    Public Sub Wklejenie_i_upuszczenie_tekstu_wypelniaja_tabele()
        Uruchom(Sub()
                    Wpisz(Plik("1", "2"), ";")
                    Dim okno = OtworzAR()
                    WklejIUpusc(okno.DataGridView1)
                End Sub)
    End Sub

    <Fact>
    Public Sub Oblicz_dopasowuje_AR2_ze_znanej_serii_i_prognozuje_ja_dalej()
        Uruchom(Sub()
                    ' The answer 2 fits AR(2). The coefficients 10, 1 and -1 mean y(t) = 10 +
                    ' y(t-1) - y(t-2).
                    Wpisz(Plik(Sinusoida(12)), "2")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Assert.Equal({10.0, 1.0, -1.0}, okno.MacierzOstateczna.Select(Function(x) Math.Round(x, 9)))
                    Assert.Contains("Obliczenia trwały 0 min.", Komunikaty)
                    ' A second Oblicz would take the totals row for data: it waits for Start.
                    Kliknij(okno, "Button4")
                    Assert.Equal({10.0, 1.0, -1.0}, okno.MacierzOstateczna.Select(Function(x) Math.Round(x, 9)))
                    ' Changing the forecast count alone refills DataGridView2, with no button. The
                    ' forecasts imply that the last two values are 8.5 and 11.5: 10 + 11.5 - 8.5 =
                    ' 13, then 10 + 13 - 11.5 = 11.5, 10 + 11.5 - 13 = 8.5 and 10 + 8.5 - 11.5 =
                    ' 7.
                    okno.NumericUpDown1.Value = 4
                    Assert.Equal({13.0, 11.5, 8.5, 7.0}, WartosciKolumny(okno.DataGridView2, 1).Select(Function(x) Math.Round(CDbl(x), 9)))
                    ' Forecast rows are numbered from 13, continuing the 12 data rows counted from
                    ' 1.
                    Assert.Equal({13, 14, 15, 16}, WartosciKolumny(okno.DataGridView2, 0).Cast(Of Integer))
                    ' The chart counts x from 0, so the first forecast, 13, is the last point of
                    ' Series(1) at x = 12.
                    Dim prognoza = okno.Wykres2.Series(1).Points.Last()
                    Assert.Equal({12.0, 13.0}, {prognoza.XValue, Math.Round(prognoza.YValues(0), 9)})
                End Sub)
    End Sub

    <Fact>
    Public Sub Oblicz_podaje_kolumny_i_statystyki_policzone_recznie()
        Uruchom(Sub()
                    ' AR(1) on 1,2,4,3,5,4,6 regresses 2,4,3,5,4,6 on 1,2,4,3,5,4. The slope is 5
                    ' / (65/6) = 6/13 and the intercept 4 - (6/13)(19/6) = 33/13.
                    Wpisz(Plik("1", "2", "4", "3", "5", "4", "6"), "1")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Dim g = okno.DataGridView1
                    Assert.Equal({33 / 13, 6 / 13}, okno.MacierzOstateczna.Select(Function(x) Math.Round(x, 12)), New Porownanie(12))
                    Dim ygw = WartosciKolumny(g, g.ColumnCount - 4, 1, True).Cast(Of Double)
                    ' The first fitted value is 33/13 + (6/13)·1 = 3, so the first residual is 2 -
                    ' 3 = -1. The six residuals sum to 0, which is s(0).
                    Assert.Equal({3.0, 45 / 13, 57 / 13, 51 / 13, 63 / 13, 57 / 13}, ygw, New Porownanie(9))
                    Dim e = WartosciKolumny(g, g.ColumnCount - 3, 1, True).Cast(Of Double)
                    Assert.Equal({-1.0, 7 / 13, -18 / 13, 14 / 13, -11 / 13, 21 / 13}, e, New Porownanie(9))
                    ' s(2) = 3698/1300: the squared successive residual differences sum to
                    ' 3698/169 and the squared residuals to 1300/169. s(3) = 1 - (100/13)/10 =
                    ' 3/13, where 10 is the spread of 2,4,3,5,4,6 around 4. s(4) = √((100/13)/4),
                    ' using 6 residuals less 2 coefficients. s(5) is s(4) as a percentage of the
                    ' mean 4. s(6) = (84/13)/6, the mean absolute residual.
                    Dim s = Statystyki(okno)
                    Assert.Equal(0, s(0), 9)
                    Assert.Equal(6, s(1))
                    Assert.Equal(2.844615384615384, s(2), 9)
                    Assert.Equal(3 / 13, s(3), 9)
                    Assert.Equal(1.386750490563073, s(4), 9)
                    Assert.Equal(34.668762264076825, s(5), 9)
                    Assert.Equal(14 / 13, s(6), 9)
                    ' The next forecast is 33/13 + (6/13)·6 = 69/13.
                    Assert.Equal(69 / 13, CDbl(okno.DataGridView2.Rows(0).Cells(1).Value), 9)
                End Sub)
    End Sub

    <Fact>
    Public Sub Oblicz_odpowiada_na_brak_danych_i_macierz_osobliwa()
        Uruchom(Sub()
                    Wpisz(Plik(), "1")
                    Kliknij(OtworzAR(), "Button1", "Button4")
                    Assert.Contains("Nie wprowadzono danych.", Komunikaty)
                End Sub)
        Uruchom(Sub()
                    ' With five equal values the lag column is 5 times the constant column. The
                    ' normal matrix [[4, 20], [20, 100]] therefore has determinant 0 and cannot be
                    ' inverted.
                    Wpisz(Plik("5", "5", "5", "5", "5"), "1")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Assert.Contains("Nie udało się wyznaczyć macierzy odwrotnej", Komunikaty)
                    Assert.Empty(okno.MacierzOstateczna)
                End Sub)
        ' Start answered with Anuluj (an empty answer) or text asks again, the window unchanged.
        Uruchom(Sub()
                    Wpisz(Plik("1", "2", "4", "3", "5"), "", "dwa")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button1")
                    Assert.True(okno.Button1.Enabled)
                    Assert.Equal(1, okno.DataGridView1.ColumnCount)
                End Sub)
    End Sub

    <Fact>
    Public Sub Drzewo_prognoz_pokazuje_kroki_a_za_duzo_komorek_odmawia()
        Uruchom(Sub()
                    Wpisz(Plik(Sinusoida(12)), "2")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    ' Row 0 of the tree shows each coefficient as its label and value, for example
                    ' a1=1. The three forecasts follow in rows 1 to 3, matching column 1 of
                    ' DataGridView2.
                    okno.NumericUpDown1.Value = 3
                    Kliknij(okno, "Button10")
                    Dim drzewo = My.Forms.Form2_Autoreg.DataGridView1
                    ' The first three characters of each cell are the label and the rest is the
                    ' coefficient, rounded to 6 places before comparing.
                    Assert.Equal({"a0=10", "a1=1", "a2=-1"}, WartosciKolumny(drzewo, 1).Take(1).Concat(WartosciKolumny(drzewo, 2).Take(1)).Concat(WartosciKolumny(drzewo, 3).Take(1)).Select(Function(x) CStr(x).Substring(0, 3) + Math.Round(CDbl(CStr(x).Substring(3)), 6).ToString()))
                    Assert.Equal(WartosciKolumny(okno.DataGridView2, 1), WartosciKolumny(drzewo, 1, 1))
                    ' Row 2 is the second forecast, 11.5 = 10 + 13 - 11.5. Under a1 and a2 it
                    ' holds its inputs: the first forecast 13 and the last data value 11.5.
                    Assert.Equal({13.0, 11.5}, {drzewo.Rows(2).Cells(2).Value, drzewo.Rows(2).Cells(3).Value}.Select(Function(x) Math.Round(CDbl(x), 9)))
                    ' The field is set directly to a count whose tree has too many cells. The tree
                    ' then only shows a message starting "Niestety" and opens no window.
                    okno.liczbaprognoz = 13106
                    ' The first tree is closed so that the title check below can only find a
                    ' window opened by the second click.
                    My.Forms.Form2_Autoreg.Close()
                    Kliknij(okno, "Button10")
                    Assert.StartsWith("Niestety", Komunikaty.Last())
                    Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Text = "Drzewo prognoz")
                End Sub)
    End Sub

    <Fact>
    Public Sub Nawigacja_wykresu_przycina_poczatek_i_koniec()
        Uruchom(Sub()
                    Wpisz(Plik(Sinusoida(12)), "2")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Dim dane = okno.Wykres2.Series(0).Points
                    Dim dopasowanie = okno.Wykres2.Series(1).Points
                    Assert.Equal(12, dane.Count)
                    ' Button8 drops the first data point, so x runs from 1 to 11.
                    Kliknij(okno, "Button8")
                    Assert.Equal({1.0, 11.0}, {dane.First().XValue, dane.Last().XValue})
                    Assert.StartsWith("X1: 11", okno.Label5.Text)
                    ' Button9 undoes the start cut and Button7 cuts the end, so the data ends at x
                    ' = 10 and the fit with it. Button6 restores the end, and the fit again
                    ' reaches the forecast at x = 12.
                    Kliknij(okno, "Button9", "Button7")
                    Assert.Equal({0.0, 10.0}, {dane.First().XValue, dane.Last().XValue})
                    Assert.Equal(10.0, dopasowanie.Last().XValue)
                    Kliknij(okno, "Button6")
                    Assert.Equal(12.0, dopasowanie.Last().XValue)
                    okno.TrackBar1.Value = 3
                    ' Setting Value raises no mouse event, so OnMouseUp is raised by hand to make
                    ' the window apply the start of 3.
                    Zdarzenie(okno.TrackBar1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    Assert.Equal(3.0, dane.First().XValue)
                    Kliknij(okno, "Button11")
                    Assert.Equal(0.0, dane.First().XValue)
                    ' Button17 moves the start to TrackBar1.Maximum - 1 - 5. With CheckBox4
                    ' checked, Button11 then leaves that start in place instead of going back to
                    ' 0.
                    Kliknij(okno, "Button17")
                    Assert.Equal(CDbl(okno.TrackBar1.Maximum - 1 - 5), dane.First().XValue)
                    okno.CheckBox4.Checked = True
                    Kliknij(okno, "Button11")
                    Assert.Equal(CDbl(okno.TrackBar1.Maximum - 1 - 5), dane.First().XValue)
                    ' With three forecasts the start cut reaches past the data: only they are left.
                    okno.CheckBox4.Checked = False
                    okno.NumericUpDown1.Value = 3
                    Kliknij(okno, "Button11")
                    ' Fifteen cuts are made against 12 data points. The Y axis then takes its
                    ' minimum and maximum from the forecasts alone.
                    For klik = 1 To 15
                        Kliknij(okno, "Button8")
                    Next
                    Assert.Empty(dane)
                    Assert.Equal({12.0, 13.0, 14.0}, dopasowanie.Select(Function(p) p.XValue))
                    Dim os = okno.Wykres2.ChartAreas(0).AxisY
                    Assert.Equal({dopasowanie.Min(Function(p) p.YValues(0)), dopasowanie.Max(Function(p) p.YValues(0))}, {os.Minimum, os.Maximum})
                End Sub)
    End Sub

    <Fact>
    Public Sub Roznicowanie_i_przyrosty_przeksztalcaja_serie()
        Uruchom(Sub()
                    Wpisz(Plik("1", "4", "9", "16", "25"))
                    Dim okno = OtworzAR()
                    ' Each Button12 click differences once more and keeps as many leading values
                    ' as the new level. The series 1,4,9,16,25 becomes 1,3,5,7,9. The second click
                    ' keeps 1 and 4, then adds second differences such as 9 - 2·4 + 1 = 2.
                    Kliknij(okno, "Button12")
                    Assert.Equal({1.0, 3.0, 5.0, 7.0, 9.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    Kliknij(okno, "Button12")
                    Assert.Equal({1.0, 4.0, 2.0, 2.0, 2.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    ' Label4 shows the differencing level.
                    Assert.Equal("2", okno.Label4.Text)
                    ' Each new file after a reset is transformed from its own values, from level 1.
                    For wczytanie = 1 To 2
                        Wpisz(Plik("100", "110", "121"))
                        ' Button5 resets the window and Button2 loads the next queued file.
                        ' Button15 then replaces the values after the first with log ratios:
                        ' ln(110/100) = ln(121/110) = ln 1.1.
                        Kliknij(okno, "Button5", "Button2", "Button15")
                        Assert.Equal({100.0, Math.Log(1.1), Math.Log(1.1)}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double), New Porownanie(9))
                    Next
                End Sub)
        For Each przycisk In {"Button15", "Button16"}
            Uruchom(Sub()
                        Wpisz(Plik("100", "110", "121"))
                        Dim okno = OtworzAR()
                        Kliknij(okno, przycisk)
                        ' Button16 gives relative increments instead: (110 - 100)/100 = (121 -
                        ' 110)/110 = 0.1.
                        Dim przyrost = If(przycisk = "Button15", Math.Log(1.1), 0.1)
                        Assert.Equal({100.0, przyrost, przyrost}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double), New Porownanie(9))
                    End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Zapisz_do_CSV_zapisuje_wybrane_dane_okna_AR()
        Uruchom(Sub()
                    Wpisz(Plik("1", "2", "4", "3", "5", "4", "6"), "1")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Dim pliki As New List(Of String)
                    ' Each pass queues a new file name and opens the export dialog with Button3.
                    ' It then checks option 1 to 5, and the dialog's Button1 sends that code to
                    ' the AR window.
                    For opcja = 1 To 5
                        pliki.Add(NowyPlik())
                        Wpisz(pliki.Last())
                        Kliknij(okno, "Button3")
                        My.Forms.Form3_Autoreg.Controls.OfType(Of RadioButton)().Single(Function(r) r.Name = "RadioButton" & opcja).Checked = True
                        Kliknij(My.Forms.Form3_Autoreg, "Button1")
                    Next
                    Dim wiersze = IO.File.ReadAllLines(pliki(0))
                    ' Option 1 writes a header line, the grid's 8 rows (the 7 data rows and the
                    ' totals row), then the 7 statistics, MAE last.
                    Assert.Equal(1 + 8 + 7, wiersze.Length)
                    Assert.StartsWith("yi" & vbTab, wiersze(0))
                    Assert.StartsWith("MAE" & vbTab, wiersze.Last())
                    Dim g = okno.DataGridView1
                    ' Options 2 to 5 each write one value per line: y*, e, the forecasts and the
                    ' coefficients, one option per file.
                    Assert.Equal(WartosciKolumny(g, g.ColumnCount - 4, 1, True).Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(1)))
                    Assert.Equal(WartosciKolumny(g, g.ColumnCount - 3, 1, True).Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(2)))
                    Assert.Equal(WartosciKolumny(okno.DataGridView2, 1).Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(3)))
                    Assert.Equal(okno.MacierzOstateczna.Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(4)))
                End Sub)
    End Sub

    <Fact>
    Public Sub Wyczysc_zachowuje_dane_a_tabela_liczy_zaznaczenie_i_usuwa_wiersze()
        Uruchom(Sub()
                    ' The two answers of 1 serve the two Start prompts, from the Button1 clicks
                    ' before and after the first clear.
                    Wpisz(Plik("1", "2", "4", "3", "5", "4", "6"), "1", "1")
                    Dim okno = OtworzAR()
                    okno.CheckBox2.Checked = True
                    Kliknij(okno, "Button1", "Button4")
                    Assert.Equal({"yi", "y*", "e", "e^2*", "(ei-e(i-1))^2"}, okno.DataGridView1.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name))
                    ' With CheckBox1 checked, Button5 keeps the seven values and removes only the
                    ' result columns and the statistics.
                    okno.CheckBox1.Checked = True
                    Kliknij(okno, "Button5")
                    Assert.Equal({1.0, 2.0, 4.0, 3.0, 5.0, 4.0, 6.0}, WartosciKolumny(okno.DataGridView1, 0).Cast(Of Double))
                    Assert.Equal(1, okno.DataGridView1.ColumnCount)
                    Assert.Empty(okno.ListView1.Items)
                    okno.DataGridView1.ClearSelection()
                    ' Rows 2 and 4 hold 4 and 5, so TextBox1 shows their sum, 9. SelectionChanged
                    ' is raised by hand here.
                    okno.DataGridView1.Rows(2).Cells(0).Selected = True
                    okno.DataGridView1.Rows(4).Cells(0).Selected = True
                    Zdarzenie(okno.DataGridView1, "OnSelectionChanged", EventArgs.Empty)
                    Assert.Equal("9", okno.TextBox1.Text)
                    okno.DataGridView1.ClearSelection()
                    okno.DataGridView1.Rows(2).Selected = True
                    ' Delete with row 2 selected removes its value, 4, from the list dane.
                    Zdarzenie(okno.DataGridView1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                    Assert.Equal({1.0, 2.0, 3.0, 5.0, 4.0, 6.0}, CType(Pole(okno, "dane"), List(Of Double)))
                    ' With CheckBox1 cleared, Button5 empties the data as well and enables Button2
                    ' for a new load.
                    okno.CheckBox1.Checked = False
                    Kliknij(okno, "Button1", "Button5")
                    Assert.Empty(WartosciKolumny(okno.DataGridView1, 0))
                    Assert.True(okno.Button2.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub Test_otwiera_okno_testu_na_serii_okna()
        Uruchom(Sub()
                    Wpisz(Plik("1", "2", "4", "3", "5"))
                    ' Button14 opens Test_ar on the window's five values, and Label2 shows their
                    ' count.
                    Kliknij(OtworzAR(), "Button14")
                    Assert.Equal({1.0, 2.0, 4.0, 3.0, 5.0}, My.Forms.Test_ar.dane)
                    Assert.Equal("5", My.Forms.Test_ar.Label2.Text)
                End Sub)
    End Sub
End Class
