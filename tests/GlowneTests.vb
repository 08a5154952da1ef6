''' <summary>
''' The program's start and the main window, Form1, joining the AR and MA windows.
''' </summary>
Public Class GlowneTests
    ''' <summary>
    ''' AR(q) on Seria(30) from the main window, differenced the given number of times, then MA(p)
    ''' on its residuals.
    ''' </summary>
    Public Shared Sub ARMA(ByVal q As Integer, ByVal p As Integer, Optional ByVal roznicuj As Integer = 0)
        ' The answers come in order: the file for the AR load, q for the AR Start and p for the MA
        ' Start.
        Wpisz(Plik(Seria(30)), q.ToString(), p.ToString())
        Dim ar = ARTests.OtworzAR()
        ' Differencing comes before the fit, so AR is fitted to the differenced series.
        For k = 1 To roznicuj
            Kliknij(ar, "Button12")
        Next
        Kliknij(ar, "Button1", "Button4")
        ' The main window's Button2 opens the MA window on the AR residuals, and the MA fit then
        ' uses p.
        My.Forms.Form1.Button2.PerformClick()
        Kliknij(My.Forms.Form1_Ma, "Button1", "Button4")
    End Sub

    <Fact>
    Public Sub Start_pokazuje_okno_glowne()
        Uruchom(Sub()
                    Dim widoczne As String = Nothing
                    ' Application.Run blocks until every form closes. A timer on the same thread
                    ' therefore records the visible forms 100 ms in and closes them all, which
                    ' lets Run return.
                    Dim zegar As New Timer With {.Interval = 100}
                    AddHandler zegar.Tick, Sub()
                                               zegar.Stop()
                                               widoczne = String.Join(",", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Text))
                                               For Each okno In Application.OpenForms.Cast(Of Form).ToList()
                                                   okno.Close()
                                               Next
                                           End Sub
                    zegar.Start()
                    My.Application.Run(New String() {})
                    Assert.Equal("Model ARMA", widoczne)
                End Sub)
    End Sub

    <Fact>
    Public Sub MA_otwiera_sie_po_dopasowaniu_AR_na_jego_resztach()
        Uruchom(Sub()
                    Wpisz(Plik(Seria(30)), "2")
                    Dim ar = ARTests.OtworzAR()
                    ' The main window's Button2 stays disabled until the AR window has a fit.
                    Assert.False(My.Forms.Form1.Button2.Enabled)
                    Kliknij(ar, "Button1", "Button4")
                    My.Forms.Form1.Button2.PerformClick()
                    ' AR(2) on 30 values leaves 30 - 2 = 28 residuals, and these fill the MA
                    ' window's column 0.
                    Assert.Equal(28, My.Forms.Form1.blad_ar.Count)
                    Assert.Equal(My.Forms.Form1.blad_ar.Cast(Of Object), WartosciKolumny(My.Forms.Form1_Ma.DataGridView1, 0))
                End Sub)
    End Sub

    <Fact>
    Public Sub Liczba_prognoz_wypelnia_tabele_ARMA_a_po_roznicowaniu_w_poziomach()
        ' The test runs once undifferenced and once each at differencing levels 1 and 2.
        For Each roznicuj In {0, 1, 2}
            Uruchom(Sub()
                        ARMA(2, 1, roznicuj)
                        Dim glowne = My.Forms.Form1
                        Dim szereg = Seria(30).Select(Function(x) CDbl(x))
                        Dim tabelaAR = My.Forms.Form1_Autoreg.DataGridView2
                        ' After differencing, column 2 of the AR forecast table turns column 1
                        ' back into levels. Row 0 is checked against Poziomy on the original
                        ' series.
                        If roznicuj > 0 Then Assert.Equal(Poziomy(szereg, {CDbl(tabelaAR.Rows(0).Cells(1).Value)}, roznicuj)(0), CDbl(tabelaAR.Rows(0).Cells(2).Value), 9)
                        ' Both windows get three forecasts before the main window's count is set.
                        ' The main table's columns 0 and 1 must then equal their forecast columns.
                        My.Forms.Form1_Autoreg.NumericUpDown1.Value = 3
                        My.Forms.Form1_Ma.NumericUpDown1.Value = 3
                        glowne.NumericUpDown1.Value = 3
                        Dim prognozyAR = WartosciKolumny(My.Forms.Form1_Autoreg.DataGridView2, 1).Cast(Of Double).ToList()
                        Dim prognozyMA = WartosciKolumny(My.Forms.Form1_Ma.DataGridView2, 1).Cast(Of Double).ToList()
                        Assert.Equal(prognozyAR, WartosciKolumny(glowne.DataGridView1, 0).Cast(Of Double))
                        Assert.Equal(prognozyMA, WartosciKolumny(glowne.DataGridView1, 1).Cast(Of Double))
                        ' Column 2 is the row-by-row sum a + m of the AR and MA forecasts. It is
                        ' turned back into levels only when the series was differenced.
                        Dim sumy = prognozyAR.Zip(prognozyMA, Function(a, m) a + m).ToList()
                        Assert.Equal(If(roznicuj = 0, sumy, Poziomy(szereg, sumy, roznicuj)), WartosciKolumny(glowne.DataGridView1, 2).Cast(Of Double), New Porownanie(9))
                        If roznicuj > 0 Then Assert.Equal(Poziomy(szereg, prognozyAR, roznicuj), WartosciKolumny(tabelaAR, 2).Cast(Of Double), New Porownanie(9))
                    End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Eksport_zapisuje_kazda_opcje_a_reszty_wedlug_rzedow_AR_i_MA()
        Uruchom(Sub()
                    ARMA(1, 2)
                    Dim glowne = My.Forms.Form1
                    ' AR(1) with MA(2) and two forecast rows in the main table.
                    glowne.NumericUpDown1.Value = 2
                    Dim pliki As New List(Of String)
                    ' Options 1 to 7 of Form2 each write to a new queued file. They are, in order:
                    ' the whole table with its header, its three columns, the coefficients of both
                    ' models under headings naming their orders, the MA residuals and the AR
                    ' residuals.
                    For opcja = 1 To 7
                        pliki.Add(NowyPlik())
                        Wpisz(pliki.Last())
                        glowne.Button4.PerformClick()
                        My.Forms.Form2.Controls.OfType(Of RadioButton)().Single(Function(r) r.Name = "RadioButton" & opcja).Checked = True
                        Kliknij(My.Forms.Form2, "Button1")
                    Next
                    Dim tabela = glowne.DataGridView1
                    Dim wiersze = tabela.Rows.Cast(Of DataGridViewRow)().Select(Function(w) String.Concat(w.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value & vbTab)))
                    Assert.Equal({"AR(q)" & vbTab & "MA(p)" & vbTab & "AR(q) + MA(p)" & vbTab}.Concat(wiersze), IO.File.ReadAllLines(pliki(0)))
                    For Each k In {0, 1, 2}
                        Assert.Equal(WartosciKolumny(tabela, k).Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(k + 1)))
                    Next
                    Dim wspolczynniki = {"Współczynniki AR(1)"}.Concat(glowne.macierzAR.Select(Function(x) x.ToString())).Concat({"Współczynniki MA(2)"}).Concat(glowne.macierzMA.Select(Function(x) x.ToString()))
                    Assert.Equal(wspolczynniki, IO.File.ReadAllLines(pliki(4)))
                    Dim ma = My.Forms.Form1_Ma.DataGridView1
                    ' The MA residuals are compared to 9 places.
                    Assert.Equal(WartosciKolumny(ma, ma.ColumnCount - 3, 2, True).Cast(Of Double), IO.File.ReadAllLines(pliki(5)).Select(Function(x) CDbl(x)), New Porownanie(9))
                    Assert.Equal(glowne.blad_ar.Select(Function(x) x.ToString()), IO.File.ReadAllLines(pliki(6)))
                    ' Anuluj (Button2) clears the dialog's remembered file name and closes the
                    ' dialog without writing.
                    glowne.SaveFileDialog1.FileName = "poprzedni.csv"
                    glowne.Button4.PerformClick()
                    Kliknij(My.Forms.Form2, "Button2")
                    Assert.Equal("", glowne.SaveFileDialog1.FileName)
                    Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Text = "Zapisz")
                End Sub)
    End Sub

    <Fact>
    Public Sub Otworz_wykres_pokazuje_dane_i_prognozy_ARMA_z_tabeli()
        Uruchom(Sub()
                    ARMA(2, 1)
                    Dim glowne = My.Forms.Form1
                    ' Setting 2 and then 3 checks that Prog_arima ends up holding only the three
                    ' current forecasts. Form3 takes the last entries of Prog_arima, as many as
                    ' the table has rows.
                    glowne.NumericUpDown1.Value = 2
                    glowne.NumericUpDown1.Value = 3
                    glowne.Button3.PerformClick()
                    Dim serie = My.Forms.Form3.Wykres2.Series
                    Assert.Equal(glowne.dane_podst, serie(0).Points.Select(Function(p) p.YValues(0)))
                    ' With 30 data points at x 0 to 29, the three ARMA forecasts are plotted at x
                    ' = 30, 31 and 32.
                    Assert.Equal({30.0, 31.0, 32.0}, serie(1).Points.Select(Function(p) p.XValue))
                    Assert.Equal(WartosciKolumny(glowne.DataGridView1, 2).Cast(Of Double), serie(1).Points.Select(Function(p) p.YValues(0)))
                    Assert.Equal(WartosciKolumny(glowne.DataGridView1, 2).Cast(Of Double), glowne.Prog_arima)
                End Sub)
    End Sub
End Class
