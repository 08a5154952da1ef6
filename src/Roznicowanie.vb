''' <summary>
''' Turns forecasts of a differenced series back into levels, undoing "Różnicuj dane" of the AR and MA
''' windows.
''' </summary>
Module Roznicowanie

    ''' <summary>
    ''' The level that the next forecast of the differences is added to: the last of the levels and,
    ''' from differencing level 2 on, that level's own earlier differences, as "Różnicuj dane" took
    ''' them away. Example at level 2: levels 9.5 and 12 give 12 + (12 - 9.5) = 14.5.
    ''' </summary>
    Function KotwicaPoziomu(ByVal poziomy As List(Of Double), ByVal poziomRoznicowania As Integer) As Double
        Dim kotwica As Double = poziomy(poziomy.Count - 1)
        For j As Integer = 1 To poziomRoznicowania - 1
            kotwica += poziomy(poziomy.Count - j) - poziomy(poziomy.Count - j - 1)
        Next
        Return kotwica
    End Function

End Module
