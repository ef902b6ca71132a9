Public Class FormBrowser

    Private Sub FormBrowser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'la pagina di Blockly installata con il programma
        WebBrowser1.Navigate(New Uri(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "blockly", "index.html")))
    End Sub
End Class
