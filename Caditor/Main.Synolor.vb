Partial Public Class Main
    ''' <summary>Encrypts the box's text into a Synolor file chosen by the user.</summary>
    Private Sub ExportClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim save As New SaveFileDialog With {.Title = ExpC}
        If save.ShowDialog() = DialogResult.OK Then
            StatusLabel.Text = ExpCFile
            Try
                Call New Synolor.SynolorActs().Export(Box.Text, save.FileName)
            Catch ex As Exception
                [Error](ex.Message, 15)
            End Try
            StatusLabel.Text = DoneT
        End If
    End Sub

    ''' <summary>
    ''' Decrypts a Synolor file into the box. Import returns Nothing when its password dialog is
    ''' cancelled or the password is invalid, and the box then keeps its text.
    ''' </summary>
    Private Sub ImportSynolor(ByVal sender As Object, ByVal e As EventArgs)
        Dim open As New OpenFileDialog With {.Title = ImC}
        If open.ShowDialog() = DialogResult.OK Then
            StatusLabel.Text = ImCFile
            Try
                Dim text As String = New Synolor.SynolorActs().Import(open.FileName)
                If text IsNot Nothing Then Box.Text = text
            Catch ex As Exception
                [Error](ex.Message, 15)
            End Try
            StatusLabel.Text = DoneT
        End If
    End Sub
End Class
