<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test the way the program runs: on a thread of its own, so that the forms' default
''' instances (My.Forms) are new for each test, with a timer that answers the modal dialogs that
''' open on that thread: message boxes are read and closed with their first button (OK, Yes),
''' InputBox and the file dialogs get the next answer given to Wpisz.
''' </summary>
Public Module Okna
    Public Komunikaty As New List(Of String)
    Private odpowiedzi As New Queue(Of String)

    Public Sub Uruchom(ByVal test As Action)
        Dim blad As Exception = Nothing
        Dim watek As New Threading.Thread(
            Sub()
                Komunikaty.Clear()
                odpowiedzi.Clear()
                Dim zegar As New Timer With {.Interval = 50}
                AddHandler zegar.Tick, AddressOf Odpowiedz
                zegar.Start()
                Try
                    test()
                Catch ex As Exception
                    blad = ex
                End Try
                zegar.Dispose()
                For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
                    okno.Dispose()
                Next
            End Sub)
        watek.SetApartmentState(Threading.ApartmentState.STA)
        watek.Start()
        watek.Join()
        If blad IsNot Nothing Then Throw New Exception(blad.Message, blad)
    End Sub

    ''' <summary>
    ''' The answers to the next InputBox and file dialogs, in order.
    ''' </summary>
    Public Sub Wpisz(ByVal ParamArray wpisy As String())
        For Each wpis In wpisy
            odpowiedzi.Enqueue(wpis)
        Next
    End Sub

    Private Sub Odpowiedz(ByVal sender As Object, ByVal e As EventArgs)
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList().Where(Function(f) f.Modal AndAlso f.Visible)
            Dim tekst = okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim przyciski = okno.Controls.OfType(Of Button)().ToList()
            If tekst IsNot Nothing Then
                Komunikaty.Add(CStr(tekst.GetValue(okno)))
                przyciski.First().PerformClick()
            Else
                Dim pole As Control = okno.Controls.OfType(Of TextBox)().FirstOrDefault()
                If pole Is Nothing Then pole = okno.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                pole.Text = odpowiedzi.Dequeue()
                przyciski.First(Function(b) {"OK", "Open", "Save"}.Contains(b.Text)).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks the window's buttons of the given names, in order.
    ''' </summary>
    Public Sub Kliknij(ByVal okno As Form, ByVal ParamArray przyciski As String())
        For Each nazwa In przyciski
            CType(okno.Controls.Find(nazwa, True).Single(), Button).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Pumps the thread's messages until the condition holds (a background worker has finished).
    ''' </summary>
    Public Sub Czekaj(ByVal warunek As Func(Of Boolean))
        Dim koniec = DateTime.Now.AddSeconds(60)
        While Not warunek() AndAlso DateTime.Now < koniec
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(warunek())
    End Sub

    ''' <summary>
    ''' Writes a file of the given lines in the temporary folder and gives its path.
    ''' </summary>
    Public Function Plik(ByVal ParamArray linie As String()) As String
        Dim sciezka = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(sciezka, linie)
        Return sciezka
    End Function
End Module
