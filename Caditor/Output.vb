''' <summary>
''' Shows what a build printed, read-only, with a Close button.
''' </summary>
Public Class Output
    Inherits Dena.Snow

    Public Sub New(ByVal text As String)
        Dim box As New TextBox With {.Text = text, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Font = New Font("Courier New", 9), .Bounds = New Rectangle(10, 10, 480, 250), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        Dim ok As New Button With {.Text = "Close", .DialogResult = DialogResult.OK, .Location = New Point(415, 268), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
        ' Sized before the anchored controls are added, so they keep these bounds.
        ClientSize = New Size(500, 300)
        Controls.AddRange(New Control() {ok, box})
        AcceptButton = ok
        CancelButton = ok
        SmallDialog.Prepare(Me, "Build Output", ClientSize)
    End Sub
End Class
