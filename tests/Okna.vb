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
                ' Mono's WindowsFormsSynchronizationContext posts through one shared control, made on
                ' the first thread that used it: each test's thread gets one of its own, so that
                ' BackgroundWorker's RunWorkerCompleted comes back to it as to the program's thread.
                Dim posrednik As New Control()
                posrednik.CreateControl()
                GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, posrednik)
                Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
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
        Dim koniec = DateTime.Now.AddSeconds(30)
        While Not warunek() AndAlso DateTime.Now < koniec
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(warunek())
    End Sub

    ''' <summary>
    ''' Raises a control's event through its own On… method, as the control does on user input.
    ''' </summary>
    Public Sub Zdarzenie(ByVal kontrolka As Control, ByVal metoda As String, ByVal argument As EventArgs)
        kontrolka.GetType().GetMethod(metoda, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {argument.GetType()}, Nothing).Invoke(kontrolka, {argument})
    End Sub

    ''' <summary>
    ''' Holds Ctrl down or lets it go in Mono's X11 keyboard state, which Control.ModifierKeys reads.
    ''' </summary>
    Public Sub Ctrl(ByVal wcisniety As Boolean)
        Dim x11 = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim klawiatura = x11.GetField("Keyboard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance)
        Dim stan = klawiatura.GetValue(x11.GetField("Instance", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Dim tablica = CType(stan.GetType().GetField("key_state_table", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(stan), Byte())
        tablica(Keys.ControlKey) = If(wcisniety, CByte(&H80), CByte(0))
    End Sub

    ''' <summary>
    ''' Pastes 1;2;3; with Ctrl+V (the separator is the next answer) and drops the lines 4 and 5 on
    ''' the grid, checking its first column and the window's series after each, then "Różnicuj
    ''' dane" (Button12 in both windows) on the dropped series.
    ''' </summary>
    Public Sub WklejIUpusc(ByVal grid As DataGridView)
        Dim okno = grid.FindForm()
        Clipboard.SetText("1;2;3;")
        grid.Focus()
        Ctrl(True)
        ' The key-down takes the message loop's way: the window's key preprocessing, then the grid.
        Dim wcisniecie = Message.Create(grid.Handle, &H100, New IntPtr(Keys.V), IntPtr.Zero)
        If Not grid.PreProcessMessage(wcisniecie) Then grid.GetType().GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {wcisniecie})
        Assert.False(grid.IsCurrentCellInEditMode)
        Zdarzenie(grid, "OnKeyUp", New KeyEventArgs(Keys.V Or Keys.Control))
        Ctrl(False)
        Assert.Equal({"1", "2", "3"}, WartosciKolumny(grid, 0))
        Assert.Equal({1.0, 2.0, 3.0}, CType(Pole(okno, "dane"), List(Of Double)))
        Dim tekst = String.Join(Environment.NewLine, {"4", "5", ""})
        Zdarzenie(grid, "OnDragDrop", New DragEventArgs(New DataObject("Text", tekst), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal({"4", "5"}, WartosciKolumny(grid, 0))
        Assert.Equal({4.0, 5.0}, CType(Pole(okno, "dane"), List(Of Double)))
        Kliknij(okno, "Button12")
        Assert.Equal({4.0, 1.0}, WartosciKolumny(grid, 0).Cast(Of Double))
    End Sub

    ''' <summary>
    ''' Reads a private field of a window, such as the series it keeps.
    ''' </summary>
    Public Function Pole(ByVal okno As Object, ByVal nazwa As String) As Object
        Return okno.GetType().GetField(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(okno)
    End Function

    ''' <summary>
    ''' The values of a grid column, from the given row to the last row, or the one before it.
    ''' </summary>
    Public Function WartosciKolumny(ByVal grid As DataGridView, ByVal kolumnaNr As Integer, Optional ByVal od As Integer = 0, Optional ByVal bezOstatniego As Boolean = False) As List(Of Object)
        Dim wiersze = grid.Rows.Cast(Of DataGridViewRow)().Where(Function(w) Not w.IsNewRow).ToList()
        If bezOstatniego Then wiersze.RemoveAt(wiersze.Count - 1)
        Return wiersze.Skip(od).Select(Function(w) w.Cells(kolumnaNr).Value).ToList()
    End Function

    ''' <summary>
    ''' A new file name for a save dialog.
    ''' </summary>
    Public Function NowyPlik() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() + ".csv")
    End Function

    ''' <summary>
    ''' y(t) = srednia + 3 cos(t·π/3) follows y(t) = srednia + y(t-1) - y(t-2) exactly: for 10, 13,
    ''' 11.5, 8.5, 7, 8.5, 11.5, 13, …
    ''' </summary>
    Public Function Sinusoida(ByVal n As Integer, Optional ByVal srednia As Double = 10) As String()
        Return Enumerable.Range(0, n).Select(Function(t) (srednia + 3 * Math.Cos(t * Math.PI / 3)).ToString()).ToArray()
    End Function

    ''' <summary>
    ''' The sinusoid with a fixed disturbance, so that fits leave residuals.
    ''' </summary>
    Public Function Seria(ByVal n As Integer) As String()
        Return Enumerable.Range(0, n).Select(Function(t) (10 + 3 * Math.Cos(t * Math.PI / 3) + Math.Sin(t * t * 1.7)).ToString()).ToArray()
    End Function

    ''' <summary>
    ''' The levels that forecasts of the first (poziom 1) or second differences (poziom 2) of the
    ''' series continue: y(t) = f + y(t-1), or f + 2·y(t-1) - y(t-2).
    ''' </summary>
    Public Function Poziomy(ByVal seria As IEnumerable(Of Double), ByVal prognozy As IEnumerable(Of Double), ByVal poziom As Integer) As List(Of Double)
        Dim wszystkie = seria.ToList()
        For Each f In prognozy
            Dim y = f + wszystkie.Last()
            If poziom = 2 Then y += wszystkie.Last() - wszystkie(wszystkie.Count - 2)
            wszystkie.Add(y)
        Next
        Return wszystkie.Skip(seria.Count()).ToList()
    End Function

    ''' <summary>
    ''' Writes a file of the given lines in the temporary folder and gives its path.
    ''' </summary>
    Public Function Plik(ByVal ParamArray linie As String()) As String
        Dim sciezka = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(sciezka, linie)
        Return sciezka
    End Function
End Module

''' <summary>
''' Compares numbers to the given number of decimal places.
''' </summary>
Public Class Porownanie
    Implements IEqualityComparer(Of Double)
    Private ReadOnly miejsca As Integer

    Public Sub New(ByVal miejsca As Integer)
        Me.miejsca = miejsca
    End Sub

    Public Overloads Function Equals(ByVal x As Double, ByVal y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
        Return Math.Round(x - y, miejsca) = 0
    End Function

    Public Overloads Function GetHashCode(ByVal x As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
        Return 0
    End Function
End Class
