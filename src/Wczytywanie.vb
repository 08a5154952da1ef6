''' <summary>
''' Reads the two input files of "Wczytaj dane" in the AR and MA windows: a plain file with one number
''' per line, and a MetaTrader 4 history export.
''' </summary>
Module Wczytywanie

    ''' <summary>
    ''' One number per line in the current culture, as the program's own exports write them; blank
    ''' lines are skipped.
    ''' </summary>
    Function CzytajLiczby(ByVal filename As String) As List(Of Double)
        Dim wartosci As New List(Of Double)
        For Each linia As String In IO.File.ReadAllLines(filename)
            If linia.Trim() <> "" Then wartosci.Add(CDbl(linia))
        Next
        Return wartosci
    End Function

    ''' <summary>
    ''' One bar per line, Date,Time,Open,High,Low,Close,Volume, numbers with a decimal point whatever
    ''' the culture. Adds "Date Time" to daty and returns open, high, low and close of each bar.
    ''' </summary>
    Function CzytajMT4(ByVal filename As String, ByVal daty As List(Of String)) As List(Of Double())
        Dim slupki As New List(Of Double())
        For Each linia As String In IO.File.ReadAllLines(filename)
            If linia.Trim() = "" Then Continue For
            Dim pola As String() = linia.Split(","c)
            daty.Add(pola(0) + " " + pola(1))
            slupki.Add(pola.Skip(2).Take(4).Select(Function(p) Double.Parse(p, Globalization.CultureInfo.InvariantCulture)).ToArray())
        Next
        Return slupki
    End Function

    ''' <summary>
    ''' Puts the values into column 0 of the grid and into dane, leaving the new-row placeholder on as
    ''' Oblicz expects.
    ''' </summary>
    Sub WypelnijDane(ByVal grid As DataGridView, ByVal dane As List(Of Double), ByVal wartosci As IEnumerable(Of Double))
        dane.Clear()
        grid.AllowUserToAddRows = True
        For Each wartosc As Double In wartosci
            grid.Rows.Add(wartosc)
            dane.Add(wartosc)
        Next
    End Sub

End Module
