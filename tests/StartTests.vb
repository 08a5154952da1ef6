Public Class StartTests
    <Fact>
    Public Sub Start_pokazuje_okno_glowne()
        Uruchom(Sub()
                    Dim widoczne As String = Nothing
                    Dim zegar As New Timer With {.Interval = 100}
                    AddHandler zegar.Tick, Sub()
                                               zegar.Stop()
                                               widoczne = String.Join(",", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Text))
                                               My.Forms.Form1.Close()
                                           End Sub
                    zegar.Start()
                    My.Application.Run(New String() {})
                    Assert.Equal("Model ARMA", widoczne)
                End Sub)
    End Sub
End Class
