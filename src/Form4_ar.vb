''' <summary>
''' Draws a forecast chart from forecasts copied out of Test_ar.prognozyKoncowe and from the history
''' list dane. When exactly one transformation setting on Form1_Autoreg is on and the user agrees,
''' it first maps history and forecasts back to the raw scale, using the last six raw values. It
''' then plots history, history plus forecasts, and several error bands built from listaerrorbar,
''' and fits the Y axis to everything drawn. The caller must fill dane, listaerrorbar and tekst
''' before the form loads, because Load reads them once.
''' </summary>
Public Class Form4_ar
    Public prognozy As List(Of Double) = New List(Of Double)
    Public dane As List(Of Double) = New List(Of Double)
    ''' <summary>
    ''' Holds one inner list per forecast, in forecast order. Item 0 is the offset for series 5,
    ''' items 1 and 2 are added for series 3 and 4, and item 3 is the half-width of the band in
    ''' series 0. It needs at least as many entries as there are forecasts, each with four or more
    ''' items.
    ''' </summary>
    Public listaerrorbar As List(Of List(Of Double)) = New List(Of List(Of Double))

    Public tekst As String

    ''' <summary>
    ''' Starts with the last six raw values and then grows with each rebuilt forecast, so forecast i
    ''' is anchored on element 5+i: first the last raw value, then the previous rebuilt forecast.
    ''' </summary>
    Private danerzeczywiste As List(Of Double) = New List(Of Double)


    Private Sub Form4_ar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Wykres prognozy " & tekst

        Dim odpowiedz As DialogResult


        Dim listagr As List(Of Double) = New List(Of Double)
        Me.prognozy.Clear()
        For i As Integer = 0 To Test_ar.prognozyKoncowe.Count - 1
            Me.prognozy.Add(Test_ar.prognozyKoncowe.Item(i))
        Next

        ' The sum is 1 when one setting is 1 and the other two are 0; any other combination skips
        ' the back-transform and charts the values as they are.
        If (Form1_Autoreg.poziomRoznicowania + Form1_Autoreg.Przyrostylogarytmow + Form1_Autoreg.Przyrostywzgledny) = 1 Then
            odpowiedz = MessageBox.Show("Wykryto użycie 'różnicowania/przy.logarytmów/przy.względnego' jeśli chcesz, wykres może pokazać analizę danych oryginalnych?", "Uwaga!", MessageBoxButtons.YesNo)
            If (odpowiedz = DialogResult.Yes) Then

                ' Here i=5 reads Count-6 and i=0 reads Count-1, so the six values end up in time
                ' order. At least six raw values are required, and dane must not hold more than
                ' six because it is paired with them by index.
                For i As Integer = 5 To 0 Step -1
                    danerzeczywiste.Add(Form1_Autoreg.danePrzedRoznicowaniem.Item(Form1_Autoreg.danePrzedRoznicowaniem.Count - 1 - i))
                Next

                ' Undoes differencing by adding the base value. For example, a last raw value of
                ' 10 and a first forecast of 2 give 12, which then becomes the base for the second
                ' forecast.
                If Form1_Autoreg.poziomRoznicowania = 1 Then
                    For i As Integer = 0 To Me.dane.Count - 1 Step 1
                        Me.dane(i) = (Me.dane(i) + danerzeczywiste(i))
                    Next
                    For i As Integer = 0 To Me.prognozy.Count - 1 Step 1
                        Me.prognozy(i) = danerzeczywiste(5 + i) + Me.prognozy(i)
                        danerzeczywiste.Add(Me.prognozy(i))
                    Next
                End If


                ' Treats each value as a relative change: base*(1+rate). For example, a base of 10
                ' and a rate of 0.05 give 10.5.
                If Form1_Autoreg.Przyrostywzgledny = 1 Then
                    For i As Integer = 0 To Me.dane.Count - 1 Step 1
                        Me.dane(i) = Me.dane(i) * danerzeczywiste(i) + danerzeczywiste(i)
                    Next
                    For i As Integer = 0 To Me.prognozy.Count - 1 Step 1
                        Me.prognozy(i) = (danerzeczywiste(5 + i) * Me.prognozy(i) + danerzeczywiste(5 + i))
                        danerzeczywiste.Add(Me.prognozy(i))
                    Next
                End If

                ' Treats each value as a log increment: base*e^x. For example, a base of 10 and
                ' x=0.1 give about 11.05.
                If Form1_Autoreg.Przyrostylogarytmow = 1 Then
                    For i As Integer = 0 To Me.dane.Count - 1 Step 1
                        Me.dane(i) = System.Math.E ^ Me.dane(i) * danerzeczywiste(i)
                    Next

                    For i As Integer = 0 To Me.prognozy.Count - 1 Step 1
                        Me.prognozy(i) = (System.Math.E ^ Me.prognozy(i) * danerzeczywiste(5 + i))
                        danerzeczywiste.Add(Me.prognozy(i))
                    Next
                End If


            Else
                danerzeczywiste.Clear()
            End If
        End If

        ' History followed by forecasts, so the x index runs on without a gap and forecast k sits
        ' at x = dane.Count + k.
        For i As Integer = 0 To Me.dane.Count - 1 Step 1
            listagr.Add(Me.dane(i))
        Next

        For i As Integer = 0 To Me.prognozy.Count - 1 Step 1
            listagr.Add(Me.prognozy(i))
        Next


        Dim minGr, maxGr As Double

        ' Needs at least one value. This is only a first estimate of the range; it is widened
        ' later by the error bands.
        minGr = listagr.Item(0) : maxGr = listagr.Item(0)
        For i As Integer = 0 To listagr.Count - 1 Step 1

            If listagr.Item(i) < minGr Then
                minGr = listagr.Item(i)
            ElseIf listagr.Item(i) < minGr Then
                minGr = listagr.Item(i)
            End If

            If listagr.Item(i) > maxGr Then
                maxGr = listagr.Item(i)
            ElseIf listagr.Item(i) > maxGr Then
                maxGr = listagr.Item(i)
            End If


        Next
        Me.Wykres2.ChartAreas.Item(0).AxisY.LabelStyle.Format = "N3"
        Me.Wykres2.Series.Item(1).IsValueShownAsLabel = True
        Me.Wykres2.Series.Item(1).LabelFormat = "N4"
        Me.Wykres2.Series.Item(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        Me.Wykres2.Series.Item(1).MarkerSize = 5

        Me.Wykres2.Series.Item(1).ChartType = DataVisualization.Charting.SeriesChartType.Line

        Me.Wykres2.Series.Item(1).Points.Clear()
        Me.Wykres2.Series.Item(1).Name = "prognozy"
        Me.Wykres2.Series.Item(1).BorderWidth = 2
        Me.Wykres2.Series.Item(2).ChartType = DataVisualization.Charting.SeriesChartType.Line

        Me.Wykres2.Series.Item(2).Points.Clear()
        Me.Wykres2.Series.Item(2).Color = Color.Red
        Me.Wykres2.Series.Item(2).Name = "dane"
        Me.Wykres2.Series.Item(2).BorderWidth = 3
        Me.Wykres2.Series.Item(0).Points.Clear()
        Me.Wykres2.Series.Item(0).Color = Color.Blue
        Me.Wykres2.Series.Item(0).Name = "błąd ((prognoza)± MAE) "
        Me.Wykres2.Series.Item(0).BorderWidth = 3

        Me.Wykres2.Series.Item(3).Points.Clear()
        Me.Wykres2.Series.Item(3).Name = "(prognoza + E_max(+))"
        Me.Wykres2.Series.Item(3).BorderWidth = 3
        Me.Wykres2.Series.Item(3).IsValueShownAsLabel = True
        Me.Wykres2.Series.Item(3).LabelFormat = "N4"
        Me.Wykres2.Series.Item(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        Me.Wykres2.Series.Item(3).MarkerSize = 5

        Me.Wykres2.Series.Item(4).Points.Clear()
        Me.Wykres2.Series.Item(4).Name = "(prognoza + E_max(-))"
        Me.Wykres2.Series.Item(4).BorderWidth = 3
        Me.Wykres2.Series.Item(4).IsValueShownAsLabel = True
        Me.Wykres2.Series.Item(4).LabelFormat = "N4"
        Me.Wykres2.Series.Item(4).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        Me.Wykres2.Series.Item(4).MarkerSize = 5

        Me.Wykres2.Series.Item(5).Points.Clear()
        Me.Wykres2.Series.Item(5).Name = "(prognoza + E)"
        Me.Wykres2.Series.Item(5).Color = Color.Tomato

        ' Series 1 runs through the whole sequence, and series 2 redraws only the history part in
        ' red on top of it.
        For i As Integer = 0 To listagr.Count - 1 Step 1
            Me.Wykres2.Series.Item(1).Points.AddXY(i, listagr.Item(i))
        Next

        For i As Integer = 0 To Me.dane.Count - 1 Step 1
            Me.Wykres2.Series.Item(2).Points.AddXY(i, Me.dane(i))
        Next

        Dim nrPrognozy As Integer = 0

        ' nrPrognozy counts forecasts, so with six history points x=6 uses listaerrorbar(0). Each
        ' point carries three Y values: the centre, centre+item 3 and centre-item 3.
        For i As Integer = 0 To listagr.Count - 1 Step 1
            If Not (i < Me.dane.Count) Then
                Me.Wykres2.Series.Item(0).Points.AddXY(i, listagr.Item(i), listagr.Item(i) + listaerrorbar(nrPrognozy).Item(3), listagr.Item(i) - listaerrorbar(nrPrognozy).Item(3))
                nrPrognozy = nrPrognozy + 1
            End If
        Next
        nrPrognozy = 0
        ' History points are drawn unchanged, so this line joins the data at the last history
        ' point before bending to forecast plus item 0.
        For i As Integer = 0 To listagr.Count - 1 Step 1
            If (i < Me.dane.Count) Then
                Me.Wykres2.Series.Item(5).Points.AddXY(i, listagr.Item(i))

            Else
                Me.Wykres2.Series.Item(5).Points.AddXY(i, listagr.Item(i) + listaerrorbar(nrPrognozy).Item(0))

                nrPrognozy = nrPrognozy + 1
            End If
        Next

        nrPrognozy = 0
        ' Both lines add their item, so the sign stored in items 1 and 2 decides which side of the
        ' forecast each line falls on.
        For i As Integer = 0 To listagr.Count - 1 Step 1
            If Not (i < Me.dane.Count) Then
                Me.Wykres2.Series.Item(3).Points.AddXY(i, listagr.Item(i) + listaerrorbar(nrPrognozy).Item(1))
                Me.Wykres2.Series.Item(4).Points.AddXY(i, listagr.Item(i) + listaerrorbar(nrPrognozy).Item(2))

                nrPrognozy = nrPrognozy + 1

            End If

        Next


        ' Only the first Y value of each point in the enabled series is checked here. Band offsets
        ' can reach beyond listagr, which is why the range is rescanned.
        For i As Integer = 0 To Me.Wykres2.Series.Count - 1 Step 1
            If Me.Wykres2.Series.Item(i).Enabled = True Then
                For j As Integer = 0 To Me.Wykres2.Series.Item(i).Points.Count - 1 Step 1
                    Dim point As Double = Me.Wykres2.Series.Item(i).Points.Item(j).YValues(0)
                    If point < minGr Then
                        minGr = point
                    End If

                    If point > maxGr Then
                        maxGr = point
                    End If

                Next

            End If

        Next

        ' Adds the upper and lower band edges of series 0, which the scan above ignored; this
        ' happens whether or not that series is enabled.
        For i As Integer = 0 To Me.Wykres2.Series.Item(0).Points.Count - 1 Step 1
            Dim point As Double = Me.Wykres2.Series.Item(0).Points.Item(i).YValues(1)

            If point < minGr Then
                minGr = point
            End If

            If point > maxGr Then
                maxGr = point
            End If
        Next

        For i As Integer = 0 To Me.Wykres2.Series.Item(0).Points.Count - 1 Step 1
            Dim point As Double = Me.Wykres2.Series.Item(0).Points.Item(i).YValues(2)

            If point < minGr Then
                minGr = point
            End If

            If point > maxGr Then
                maxGr = point
            End If

        Next


        ' Pads the range by 10% on each side. For example, a minimum of 8 and a maximum of 12 give
        ' an axis from 7.6 to 12.4.
        Me.Wykres2.ChartAreas.Item(0).AxisY.Minimum = minGr - System.Math.Abs((maxGr - minGr) * 0.1)
        Me.Wykres2.ChartAreas.Item(0).AxisY.Maximum = maxGr + System.Math.Abs((maxGr - minGr) * 0.1)

    End Sub
End Class
