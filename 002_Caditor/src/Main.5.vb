' SKELETON: handlers to be written (issue 7).
Partial Public Class Main
    Private Sub NewFile(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub OpenDialog(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub OpenFile(ByVal path As String)
    End Sub
    Private Sub Reopen(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub SaveFile(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Saveas(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub GoTo1(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub GoTo2(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub GoTo3(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub GoTo4(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MainClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub
    Private Sub DoPrint(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub BeginP(ByVal sender As Object, ByVal e As Drawing.Printing.PrintEventArgs)
    End Sub
    Private Sub Printing(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs)
    End Sub
    Private Sub PPreview(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub PageS(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Escape(ByVal sender As Object, ByVal e As KeyEventArgs)
    End Sub
    Private Function CloseDlg() As DialogResult
        Return DialogResult.No
    End Function
End Class
