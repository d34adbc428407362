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
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(30, 45)}
        Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(115, 45)}
        Controls.AddRange(New Control() {lbl, ASCIIcode, table, ok, cancel})
        AcceptButton = ok
        CancelButton = cancel
        ClientSize = New Size(230, 80)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Special Char"
        'Dena
        Dim inif As New IniFile(Application.StartupPath + "\cad.ini")
        FormStyleName = inif.IniRead("global", "dena")
        Try
            Dena.Style.Load(Application.StartupPath + "\dena.cthm")
            If FormStyleName = "" OrElse FormStyleName = "Default" OrElse FormStyleName = "Windows 2K" Then Throw New Exception
            UseFormStyleManager = True
        Catch
            UseFormStyleManager = False
            If FormStyleName = "Windows 2K" Then EnableNCPaint = False
        End Try
    End Sub

    Private Sub ShowTable(ByVal sender As Object, ByVal e As EventArgs)
        Dim c As New Code()
        c.ShowDialog()
    End Sub
End Class
