''' <summary>
''' Asks for a line number, 1 for the first line, and moves the box's caret to the start of that
''' line. A number that is not a line of the text is refused and the dialog stays open.
''' </summary>
Public Class GoToLineDialog
    Inherits Dena.Snow

    Private box As Dasyn.Dabox
    Private LineBox As New TextBox

    Public Sub New(ByVal box As Dasyn.Dabox)
        Me.box = box
        Dim lbl As New Label With {.Text = "Line (1-" + box.Lines.Length.ToString() + "):", .AutoSize = True, .Location = New Point(10, 14)}
        LineBox.SetBounds(120, 10, 80, 22)
        LineBox.Text = (box.GetLineFromCharIndex(box.SelectionStart) + 1).ToString()
        SmallDialog.AddOkCancel(Me, lbl, LineBox)
        SmallDialog.Prepare(Me, "Go To Line", New Size(215, 80))
    End Sub

    Private Sub GoClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult = DialogResult.OK Then
            Dim line As Integer
            If Integer.TryParse(LineBox.Text, line) AndAlso line >= 1 AndAlso line <= box.Lines.Length Then
                box.Select(box.GetFirstCharIndexFromLine(line - 1), 0)
                box.ScrollToCaret()
            Else
                MessageBox.Show("Enter a line number from 1 to " + box.Lines.Length.ToString() + ".", "Go To Line", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        End If
    End Sub
End Class
