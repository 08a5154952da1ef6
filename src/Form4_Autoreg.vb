Public Class Form4_Autoreg
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' This opens the address with the system's default handler, normally the web browser.
        System.Diagnostics.Process.Start("http://programy-prognozy.example")

    End Sub

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ' The AR window disables itself while this window is open, so closing it gives the input back.
    Private Sub Form4_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Form1_Autoreg.Enabled = True
    End Sub
End Class
