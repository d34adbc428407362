' SKELETON: handlers to be written (issue 8).
Partial Public Class Main
    Private Sub Undo(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Redo(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Cut(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Copy(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Paste(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub SelectAll(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ToUpper(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ToLower(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub EnEdit(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub DiEdit(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Replace(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ShowFind(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub FindBHov(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub FindBLv(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub CloseHvr(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub CloseLeave(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ViewDev(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ViewRTF(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub TUpdated(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub UpdFSize(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeBold(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeItalic(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeUnder(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeStrike(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeLeft(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeCenter(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeRight(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub MakeJust(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub ChooseColor(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub AddImg(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub SyntaxBox(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub FindPress(ByVal sender As Object, ByVal e As KeyEventArgs)
    End Sub
    Private Sub PressFont(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    End Sub
End Class
