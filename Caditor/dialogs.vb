' Four dialog forms, each of which reads a style name from the "dena" key of the "global" section
' in cad.ini and loads dena.cthm in its constructor, turning the style manager on only when that
' load succeeds and the name is a custom one. The FTP dialog collects a server/file, user name and
' password, and checks them only when closed with OK. It then either saves them to the "ftp"
' section of cad.ini, with the password encrypted for the current Windows user and Base64-encoded,
' or clears that section. The feedback dialog posts the typed message as a web form. The about box
' puts the assembly version before its label. The tips dialog shows one of two resource tips,
' closes itself on a timer and saves its show-at-startup checkbox when closing.
Partial Public Class FTP

    Public Sub New()
        Me.InitializeComponent()
        Dim ini As New IniFile(System.Windows.Forms.Application.StartupPath + "\cad.ini")
        Me.FormStyleName = ini.IniRead("global", "dena")
        Try
            Dena.Style.Load(System.Windows.Forms.Application.StartupPath + "\dena.cthm")
            ' Throwing here sends an empty, "Default" or "Windows 2K" name to the same Catch
            ' branch as a failed theme load, so those names leave the style manager off.
            If Me.FormStyleName = "" Or Me.FormStyleName = "Default" Or Me.FormStyleName = "Windows 2K" Then Throw New Exception
            Me.UseFormStyleManager = True
        Catch
            Me.UseFormStyleManager = False
            If Me.FormStyleName = "Windows 2K" Then Me.EnableNCPaint = False
        End Try
    End Sub
    ''' <summary>
    ''' These are filled only when the dialog closes with OK, so callers should read them only after
    ''' that result.
    ''' </summary>
    Public User, Pass, File As String
    Private Sub FClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting e.Cancel keeps the dialog open with its fields intact. Returning skips the save
        ' below, so an empty server never reaches cad.ini.
        If Me.DialogResult = DialogResult.OK Then
            If FTPbox.Text = "" Then
                e.Cancel = True
                MessageBox.Show("FTP server/file cannot be left empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If
        If Me.DialogResult = DialogResult.OK Then
            File = FTPbox.Text
            User = UserBox.Text
            Pass = PassBox.Text
            Dim inif As New IniFile(System.Windows.Forms.Application.StartupPath + "\cad.ini")
            If CredCheck.Checked = True Then
                inif.IniWrite("ftp", "file", File)
                inif.IniWrite("ftp", "user", User)
                inif.IniWrite("ftp", "pass", ProtectPass(Pass))
            Else
                inif.IniWrite("ftp", "file", "")
                inif.IniWrite("ftp", "user", "")
                inif.IniWrite("ftp", "pass", "")
            End If
        End If
    End Sub

    Private Sub FTP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim inif As New IniFile(System.Windows.Forms.Application.StartupPath + "\cad.ini")
        FTPbox.Text = inif.IniRead("ftp", "file")
        UserBox.Text = inif.IniRead("ftp", "user")
        PassBox.Text = UnprotectPass(inif.IniRead("ftp", "pass"))
        ' A saved server means the user chose to remember credentials, so the box is checked again
        ' and the next OK close keeps saving them.
        If Not FTPbox.Text = "" Then CredCheck.Checked = True
    End Sub

    Private Shared Function ProtectPass(ByVal value As String) As String
        ' An empty password is stored and returned as "" without encryption, which keeps the
        ' cleared-settings case symmetric with UnprotectPass.
        If value = "" Then Return ""
        Dim data As Byte() = System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(value), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)
        Return System.Convert.ToBase64String(data)
    End Function

    Private Shared Function UnprotectPass(ByVal value As String) As String
        If value = "" Then Return ""
        Try
            Dim data As Byte() = System.Security.Cryptography.ProtectedData.Unprotect(System.Convert.FromBase64String(value), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)
            Return System.Text.Encoding.UTF8.GetString(data)
        Catch ex As System.FormatException
            Return value
        Catch ex As System.Security.Cryptography.CryptographicException
            Return value
        End Try
    End Function
End Class

Partial Public Class Feed

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        Dim ini As New IniFile(System.Windows.Forms.Application.StartupPath + "\cad.ini")
        Me.FormStyleName = ini.IniRead("global", "dena")
        Try
            Dena.Style.Load(System.Windows.Forms.Application.StartupPath + "\dena.cthm")
            If Me.FormStyleName = "" Or Me.FormStyleName = "Default" Or Me.FormStyleName = "Windows 2K" Then Throw New Exception()
            Me.UseFormStyleManager = True
            Me.EnableNCPaint = True
        Catch
            Me.UseFormStyleManager = False
            If Me.FormStyleName = "Windows 2K" Then
                Me.EnableNCPaint = False
            Else
                Me.EnableNCPaint = True
            End If
        End Try

    End Sub

    Private Sub Submit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitBtn.Click
        ' Length counts every character, whitespace included, so a 9-character message is rejected
        ' and a 10-character one is sent.
        If DescBox.Text.Length < 10 Then
            MessageBox.Show("Your message is under 10 characters long. Please increase it to 10 or more.", "Too Short", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Try
            Dim post As New PostForm()
            post.Url = "http://www.feedback-host.example/contact"
            post.PostItems.Add("to", "Admin")
            post.PostItems.Add("priority", "3")
            post.PostItems.Add("subject", "Caditor: Feedback")
            post.PostItems.Add("body", DescBox.Text)
            post.PostItems.Add("send", "Send")
            post.Type = PostForm.PostTypeEnum.Post
            post.UserAgent = "Caditor"
            ' The dialog closes only if Post returns without throwing. On any exception the
            ' message is shown and the typed text stays in the box for another try.
            post.Post()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Submit Feedback Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Cancel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanclBtn.Click
        Me.Close()
    End Sub
End Class

Partial Public Class About

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.VName.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build & ": " & Me.VName.Text
        Dim ini As New IniFile(System.Windows.Forms.Application.StartupPath + "\cad.ini")
        Me.FormStyleName = ini.IniRead("global", "dena")
        Try
            Dena.Style.Load(System.Windows.Forms.Application.StartupPath + "\dena.cthm")
            If Me.FormStyleName = "" Or Me.FormStyleName = "Default" Or Me.FormStyleName = "Windows 2K" Then Throw New Exception
            Me.UseFormStyleManager = True
            Me.EnableNCPaint = True
        Catch
            Me.UseFormStyleManager = False
            If Me.FormStyleName = "Windows 2K" Then
                Me.EnableNCPaint = False
            Else
                Me.EnableNCPaint = True
            End If
        End Try
    End Sub

End Class

Partial Public Class Tips
    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance is ready for both the
    ''' style read and the startup-tips flag.
    ''' </summary>
    Dim ini As IniFile = New IniFile(Application.StartupPath + "\cad.ini")
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.FormStyleName = ini.IniRead("global", "dena")
        Try
            Dena.Style.Load(System.Windows.Forms.Application.StartupPath + "\dena.cthm")
            If Me.FormStyleName = "" Or Me.FormStyleName = "Default" Or Me.FormStyleName = "Windows 2K" Then Throw New Exception()
            Me.UseFormStyleManager = True
            Me.EnableNCPaint = True
        Catch
            Me.UseFormStyleManager = False
            If Me.FormStyleName = "Windows 2K" Then
                Me.EnableNCPaint = False
            Else
                Me.EnableNCPaint = True
            End If
        End Try
        timer.Start()
        ' Only the exact value "no" unchecks the box, so a missing or other value shows tips at
        ' startup.
        If ini.IniRead("startup", "tips") = "no" Then
            showstart.Checked = False
        Else
            showstart.Checked = True
        End If
        Dim tipn As New System.Random()
        ' Next(2) returns 0 or 1, so the text comes from resource Tip0 or Tip1.
        Dim tipv As Integer = tipn.Next(2)
        Dim rm As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Global.Caditor.Properties.Resources))
        tipbox.Text = rm.GetObject("Tip" + tipv.ToString).ToString()
        ' Collapsing the selection to the start avoids showing the tip text as selected.
        tipbox.Select(0, 0)
    End Sub

    ''' <summary>
    ''' This runs on every close path, including the OK button and the timer, so the checkbox state
    ''' is always saved.
    ''' </summary>
    Private Sub Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If showstart.Checked = True Then
            ini.IniWrite("startup", "tips", "yes")
        Else
            ini.IniWrite("startup", "tips", "no")
        End If
    End Sub

    Private Sub okbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okbtn.Click
        Me.Close()
    End Sub

    Private Sub tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
        ' The count is checked before it is incremented. Ticks 1 through 5 raise it from 0 to 5,
        ' so the form closes on the sixth tick.
        If ticks = 5 Then
            Me.Close()
        End If
        ticks += 1
    End Sub
    Dim ticks As Integer

End Class
