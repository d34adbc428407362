' SKELETON: handlers to be written (issue 9).
Partial Public Class Main
    Private Sub UploadC(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub CheckUpd(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Feedback(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub GoOnline(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ViewContents(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ViewAbout(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Download(ByVal file As String, ByVal user As String, ByVal pass As String)
    End Sub
    Private Sub UpdateCheck()
    End Sub
End Class
