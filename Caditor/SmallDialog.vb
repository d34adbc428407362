''' <summary>
''' What the dialogs built in code (Special Char, Go To Line, Build Output) share: their place and
''' title, the style chosen in cad.ini as every dialog takes it, and the OK and Cancel buttons.
''' </summary>
Friend Module SmallDialog
    ''' <summary>Called once the controls are in, so that the style's frame moves them inside it.</summary>
    Friend Sub Prepare(ByVal f As Dena.Snow, ByVal title As String, ByVal size As Size)
        f.Text = title
        f.ClientSize = size
        f.ShowInTaskbar = False
        f.StartPosition = FormStartPosition.CenterParent
        'Dena
        Dim inif As New IniFile(Application.StartupPath + "\cad.ini")
        f.FormStyleName = inif.IniRead("global", "dena")
        Try
            Dena.Style.Load(Application.StartupPath + "\dena.cthm")
            If f.FormStyleName = "" OrElse f.FormStyleName = "Default" OrElse f.FormStyleName = "Windows 2K" Then Throw New Exception
            f.UseFormStyleManager = True
        Catch
            f.UseFormStyleManager = False
            If f.FormStyleName = "Windows 2K" Then f.EnableNCPaint = False
        End Try
    End Sub

    ''' <summary>A fixed dialog of these controls, with OK and Cancel below them.</summary>
    Friend Sub AddOkCancel(ByVal f As Form, ByVal ParamArray controls() As Control)
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(30, 45)}
        Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(115, 45)}
        f.Controls.AddRange(controls)
        f.Controls.AddRange(New Control() {ok, cancel})
        f.AcceptButton = ok
        f.CancelButton = cancel
        f.FormBorderStyle = FormBorderStyle.FixedDialog
        f.MaximizeBox = False
        f.MinimizeBox = False
    End Sub
End Module
