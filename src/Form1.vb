Imports System.Windows.Forms.DataVisualization.Charting
Public Class Form1
    ''' <summary>
    ''' ar_wspolczynniki and ma_wspolczynniki are not read or written anywhere in this class.
    ''' </summary>
    Public ar_wspolczynniki As New List(Of Double)
    Public ma_wspolczynniki As New List(Of Double)
    ''' <summary>
    ''' One more than the AR lag count. macierzAR holds an intercept at index 0, so the forecast
    ''' loop runs j = 1 To rzadregresjiAR - 1, and the coefficient export labels the model
    ''' AR(rzadregresjiAR - 1).
    ''' </summary>
    Public rzadregresjiAR As Integer
    ''' <summary>
    ''' The number of MA terms. macierzMA is read from index 0 to rzadregresjiMA - 1, and blad_ar
    ''' must supply at least this many residuals.
    ''' </summary>
    Public rzadregresjiMA As Integer
    ''' <summary>
    ''' These are working histories reseeded on every forecast. The first holds observed values
    ''' followed by the AR part of each forecast; the second holds residuals followed by the MA part
    ''' of each forecast.
    ''' </summary>
    Public prognozyOstateczne_ar As New List(Of Double)
    Public prognozyOstateczne_ma As New List(Of Double)
    ''' <summary>
    ''' The observed series. It is the starting AR history, and in the residual exports it supplies
    ''' the values that fits are subtracted from.
    ''' </summary>
    Public dane_podst As New List(Of Double)
    Public blad_ar As New List(Of Double)
    Public macierzAR As New List(Of Double)
    Public macierzMA As New List(Of Double)
    ''' <summary>
    ''' Combined AR + MA forecasts on the scale the model was fitted on. In the differenced branch
    ''' the level anchor is added only to the table, not here.
    ''' </summary>
    Public Prog_arima As New List(Of Double)
    Private liczbaprognoz = 0
    ''' <summary>
    ''' In-sample fits read by the residual exports. prognozy_AR(i) is the fit for dane_podst(i +
    ''' rzadregresjiAR - 1).
    ''' </summary>
    Public prognozy_AR As New List(Of Double)
    Public prognozy_Ma As New List(Of Double)
    ''' <summary>
    ''' The levels before differencing, extended by each anchored forecast so that the next step
    ''' anchors on it.
    ''' </summary>
    Private prognozyOstateczne_doroznicowania As New List(Of Double)
    Public danePrzedRoznicowaniemf1 As New List(Of Double)
    Public poziomRoznicowaniaf1 As Integer = 0
    ''' <summary>
    ''' When roznicowany is True, the forecast handler uses danePrzedRoznicowaniemf1 and
    ''' poziomRoznicowaniaf1 to turn differenced forecasts back into levels.
    ''' </summary>
    Public roznicowany As Boolean = False
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1_Autoreg.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1_Ma.Show()
    End Sub
   
    ''' <summary>
    ''' Rebuilds the forecast table from scratch each time the requested count changes. Every
    ''' working list is cleared and reseeded first, so raising or lowering the count never builds on
    ''' forecasts from an earlier change.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Me.Prog_arima.Clear()
        If roznicowany = False Then
            Me.prognozyOstateczne_ar.Clear()
            Me.prognozyOstateczne_ma.Clear()
            For h = 0 To Me.dane_podst.Count - 1
                Me.prognozyOstateczne_ar.Add(Me.dane_podst.Item(h))
            Next
            For h = 0 To Me.blad_ar.Count - 1
                Me.prognozyOstateczne_ma.Add(Me.blad_ar.Item(h))
            Next
            Me.DataGridView1.Rows.Clear()
            ' The Decimal from the control is stored in an untyped field. A value of 0 makes the
            ' loop below run no times and leaves the table empty.
            Me.liczbaprognoz = Me.NumericUpDown1.Value
            ' Example: with rzadregresjiAR = 3 and macierzAR = [1, 0.5, 0.2], and a history ending
            ' 10, 20, step 1 gives 1 + 0.5*20 + 0.2*10 = 13. Step 2 reads 13 and 20, giving 1 +
            ' 6.5 + 4 = 11.5.
            For h As Integer = 1 To Me.liczbaprognoz
                Me.DataGridView1.Rows.Add()
                Dim sumaMA = 0.0
                ' Element 0 is the intercept, so only rzadregresjiAR - 1 lagged terms follow.
                Dim sumaAR = Me.macierzAR.Item(0)
                ' Term j uses the j-th most recent value, so j = 1 reads the last element. The
                ' lists need at least rzadregresjiAR - 1 items.
                For j = 1 To Me.rzadregresjiAR - 1
                    sumaAR = sumaAR + Me.macierzAR.Item(j) * (Me.prognozyOstateczne_ar.Item(Me.prognozyOstateczne_ar.Count - (j)))
                Next
                ' MA coefficient j - 1 multiplies the j-th most recent residual. This needs at
                ' least rzadregresjiMA residuals.
                For j = 1 To Me.rzadregresjiMA
                    sumaMA = sumaMA + Me.macierzMA.Item((j - 1)) * (Me.prognozyOstateczne_ma.Item(Me.prognozyOstateczne_ma.Count - j))
                Next
                Me.DataGridView1.Rows.Item(h - 1).Cells(0).Value = sumaAR
                Me.DataGridView1.Rows.Item(h - 1).Cells(1).Value = sumaMA
                Me.DataGridView1.Rows.Item(h - 1).Cells(2).Value = sumaAR + sumaMA
                Me.Prog_arima.Add(sumaAR + sumaMA)
                ' Appending the AR part lets step h + 1 use it as its first lag. The MA part is
                ' likewise read as the most recent MA input at the next step.
                Me.prognozyOstateczne_ar.Add(sumaAR)
                Me.prognozyOstateczne_ma.Add(sumaMA)
            Next
        Else
            Me.prognozyOstateczne_ar.Clear()
            Me.prognozyOstateczne_ma.Clear()
            Me.prognozyOstateczne_doroznicowania.Clear()
            For h = 0 To Me.dane_podst.Count - 1
                Me.prognozyOstateczne_ar.Add(Me.dane_podst.Item(h))
            Next
            For h = 0 To Me.blad_ar.Count - 1
                Me.prognozyOstateczne_ma.Add(Me.blad_ar.Item(h))
            Next
            ' The levels before differencing; the last of them is the first anchor.
            Me.prognozyOstateczne_doroznicowania.AddRange(Me.danePrzedRoznicowaniemf1)
            Me.DataGridView1.Rows.Clear()
            Me.liczbaprognoz = Me.NumericUpDown1.Value
            For h As Integer = 1 To Me.liczbaprognoz
                Me.DataGridView1.Rows.Add()
                Dim sumaMA = 0.0
                Dim sumaAR = Me.macierzAR.Item(0)
                ' The last level acts as the anchor. For example, with a level of 100 and a
                ' forecast difference of 2.5, the forecast is 102.5, and that becomes the next
                ' anchor. From level 2 of differencing on, the last level's own earlier differences
                ' are added too, undoing the AR window's "Różnicuj dane".
                Dim stalaRoznicowania = KotwicaPoziomu(Me.prognozyOstateczne_doroznicowania, Me.poziomRoznicowaniaf1)
                For j = 1 To Me.rzadregresjiAR - 1
                    sumaAR = sumaAR + Me.macierzAR.Item(j) * (Me.prognozyOstateczne_ar.Item(Me.prognozyOstateczne_ar.Count - (j)))
                Next
                For j = 1 To Me.rzadregresjiMA
                    sumaMA = sumaMA + Me.macierzMA.Item((j - 1)) * (Me.prognozyOstateczne_ma.Item(Me.prognozyOstateczne_ma.Count - j))
                Next
                Me.DataGridView1.Rows.Item(h - 1).Cells(0).Value = sumaAR
                Me.DataGridView1.Rows.Item(h - 1).Cells(1).Value = sumaMA
                ' Only this column is shifted back to levels; columns 0 and 1 stay on the
                ' differenced scale.
                Me.DataGridView1.Rows.Item(h - 1).Cells(2).Value = stalaRoznicowania + sumaAR + sumaMA
                Me.prognozyOstateczne_doroznicowania.Add(stalaRoznicowania + sumaAR + sumaMA)
                ' Prog_arima keeps the unanchored sum, so it matches the non-differenced branch
                ' rather than column 2.
                Me.Prog_arima.Add(sumaAR + sumaMA)
                Me.prognozyOstateczne_ar.Add(sumaAR)
                Me.prognozyOstateczne_ma.Add(sumaMA)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Saves according to zapis: 0 does nothing, 1 writes the whole table, 2 to 4 write a single
    ''' table column (AR part, MA part, sum), 5 writes the coefficients, 6 the AR + MA residuals and
    ''' 7 the AR residuals. Every saving case asks for a file name first and writes nothing if the
    ''' dialog is cancelled.
    ''' </summary>
    Public Sub wyborZapisu(ByVal zapis As Integer)
        With Me.SaveFileDialog1
            .FileName = ""
            .Filter = "Text File|*.csv"
        End With
        Select Case zapis
            Case 0
                Exit Sub
            Case 1
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.data_to_txt(Me.DataGridView1, Me.SaveFileDialog1.FileName)
                End If
            Case 2
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.data_to_txt2(Me.DataGridView1, Me.SaveFileDialog1.FileName, 0)
                End If
            Case 3
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.data_to_txt2(Me.DataGridView1, Me.SaveFileDialog1.FileName, 1)
                End If
            Case 4
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.data_to_txt2(Me.DataGridView1, Me.SaveFileDialog1.FileName, 2)
                End If
            Case 5
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' False overwrites an existing file instead of appending to it.
                    Dim file As New System.IO.StreamWriter(Me.SaveFileDialog1.FileName, False)
                    file.Write("Współczynniki AR(" + (Me.rzadregresjiAR - 1).ToString + ")")
                    file.Write(Environment.NewLine)
                    ' The loop includes the intercept at index 0, so the AR block has one more
                    ' line than the order in its label.
                    For i = 0 To Me.macierzAR.Count - 1
                        file.Write(Me.macierzAR.Item(i))
                        file.Write(Environment.NewLine)
                    Next
                    file.Write("Współczynniki MA(" + Me.rzadregresjiMA.ToString + ")")
                    file.Write(Environment.NewLine)
                    For i = 0 To Me.macierzMA.Count - 1
                        file.Write(Me.macierzMA.Item(i))
                        file.Write(Environment.NewLine)
                    Next
                    file.Close()
                End If
            Case 6
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim file As New System.IO.StreamWriter(Me.SaveFileDialog1.FileName, False)
                    ' Example: with rzadregresjiAR = 3 and rzadregresjiMA = 1, i = 0 writes
                    ' dane_podst(3) - (prognozy_AR(1) + prognozy_Ma(0)). dane_podst must therefore
                    ' hold prognozy_Ma.Count + 3 values.
                    For i = 0 To Me.prognozy_Ma.Count - 1
                        ' Observation minus the combined fit. The i-th MA fit lines up with the AR
                        ' fit rzadregresjiMA places later and with the observation q + rzadregresjiMA
                        ' places later (q = rzadregresjiAR - 1).
                        file.Write(Me.dane_podst.Item(i + Me.rzadregresjiAR - 1 + Me.rzadregresjiMA) - (Me.prognozy_AR.Item(i + Me.rzadregresjiMA) + Me.prognozy_Ma.Item(i)))
                        file.Write(Environment.NewLine)
                    Next
                    file.Close()
                End If
            Case 7
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim file As New System.IO.StreamWriter(Me.SaveFileDialog1.FileName, False)
                    For i = 0 To Me.prognozy_AR.Count - 1
                        ' The first AR fit needs rzadregresjiAR - 1 earlier values, so fit i
                        ' belongs to observation i + rzadregresjiAR - 1. With rzadregresjiAR = 3,
                        ' fit 0 is compared with dane_podst(2).
                        file.Write(Me.dane_podst.Item(i + Me.rzadregresjiAR - 1) - Me.prognozy_AR.Item(i))
                        file.Write(Environment.NewLine)
                    Next
                    file.Close()
                End If
        End Select
    End Sub

   
    ''' <summary>
    ''' Writes the whole table, tab-separated: a header line, then one line per row.
    ''' </summary>
    Private Sub data_to_txt(ByVal dt As DataGridView, ByVal filename As String)
        Dim file As New System.IO.StreamWriter(filename, False)
        ' Although the dialog filter says csv, fields are tab-separated, and the header also ends
        ' with a tab.
        For Each y As DataGridViewColumn In dt.Columns
            file.Write(y.HeaderText + vbTab)
        Next
        file.Write(Environment.NewLine)
        For x As Integer = 0 To dt.Rows.Count - 1
            For y As Integer = 0 To dt.Columns.Count - 1
                ' The & operator turns an empty cell into an empty field. Every field ends with a
                ' tab, the last one included, so each line has one trailing tab.
                file.Write(dt.Rows(x).Cells(y).Value & vbTab)
            Next
            file.Write(Environment.NewLine)
        Next
        file.Close()
    End Sub

    ''' <summary>
    ''' Writes a single column with no header, one value per line. colum is 0, 1 or 2 when called
    ''' from wyborZapisu and must be below the grid's column count.
    ''' </summary>
    Private Sub data_to_txt2(ByVal dt As DataGridView, ByVal filename As String, ByVal colum As Integer)
        Dim file As New System.IO.StreamWriter(filename, False)
        If dt.Columns.Count < 0 OrElse dt.Rows.Count < 0 Then Exit Sub

        For i = 0 To dt.Rows.Count - 1
            file.Write(dt.Rows(i).Cells(colum).Value)
            file.Write(Environment.NewLine)
        Next
        file.Close()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Shows the default instance of Form2, so repeated clicks reuse the same window.
        Form2.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Shows the default instance of Form3 in the same way.
        Form3.Show()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
