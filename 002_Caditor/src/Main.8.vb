' SKELETON: handlers to be written (issue 4).
Partial Public Class Main
    Private Sub ImportSynolor(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ExportClick(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
