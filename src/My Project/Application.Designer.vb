Namespace My

    ' The program's start: the Visual Basic application framework opens Form1, the main window.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ARMA.Form1
        End Sub

    End Class

End Namespace
