''' <summary>
''' The Special Char dialog. ASCIIcode takes the character's code as two hex digits, which Main
''' inserts as an RTF hex escape; the character table (Code) lists the codes.
''' </summary>
Public Class ASCII
    Inherits Dena.Snow

    Public ASCIIcode As New TextBox

    Public Sub New()
        Dim lbl As New Label With {.Text = "Hex code:", .AutoSize = True, .Location = New Point(10, 14)}
        ASCIIcode.SetBounds(95, 10, 40, 22)
        ASCIIcode.MaxLength = 2
        Dim table As New Button With {.Text = "Table", .Location = New Point(145, 9)}
        AddHandler table.Click, AddressOf ShowTable
        SmallDialog.AddOkCancel(Me, lbl, ASCIIcode, table)
        SmallDialog.Prepare(Me, "Special Char", New Size(230, 80))
    End Sub

    Private Sub ShowTable(ByVal sender As Object, ByVal e As EventArgs)
        Dim c As New Code()
        c.ShowDialog()
    End Sub
End Class
