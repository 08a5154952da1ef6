''' <summary>
''' The AR window, Form1_Autoreg, opened from the main window as the user opens it.
''' </summary>
Public Class ARTests
    ''' <summary>
    ''' y(t) = 10 + 3 cos(t·π/3) follows y(t) = 10 + y(t-1) - y(t-2) exactly: 13, 11.5, 8.5, 7, 8.5,
    ''' 11.5, 13, …
    ''' </summary>
    Public Shared Function Sinusoida(ByVal n As Integer, Optional ByVal srednia As Double = 10) As String()
        Return Enumerable.Range(0, n).Select(Function(t) (srednia + 3 * Math.Cos(t * Math.PI / 3)).ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Opens the AR window from the main window, closes the author window and loads the file (the next answer).
    ''' </summary>
    Public Shared Function OtworzAR(Optional ByVal mt4 As Boolean = False) As Form1_Autoreg
        My.Forms.Form1.Show()
        My.Forms.Form1.Button1.PerformClick()
        Dim okno = My.Forms.Form1_Autoreg
        My.Forms.Form4_Autoreg.Close()
        okno.CheckBox3.Checked = mt4
        okno.Button2.PerformClick()
        Return okno
    End Function

    <Fact>
    Public Sub Oblicz_dopasowuje_AR2_ze_znanej_serii()
        Uruchom(Sub()
                    Wpisz(Plik(Sinusoida(12)), "2")
                    Dim okno = OtworzAR()
                    Kliknij(okno, "Button1", "Button4")
                    Dim a = okno.MacierzOstateczna
                    Assert.Equal({10.0, 1.0, -1.0}, a.Select(Function(x) Math.Round(x, 6)))
                    Assert.Equal(13.0, CDbl(okno.DataGridView2.Rows(0).Cells(1).Value), 6)
                    Assert.Contains("Obliczenia trwały 0 min.", Komunikaty)
                End Sub)
    End Sub
End Class
