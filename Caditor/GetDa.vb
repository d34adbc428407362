''' <summary>
''' A dialog for choosing one language, named by a .dsyn file in the dsyn folder beside the
''' executable, or for choosing no language at all. The choice is kept in the "dasyn" section of
''' cad.ini. On Load the dialog lists the files and restores the saved choice. The checkbox enables
''' or disables the list. Closing with OK checks the choice and writes it back, while any other
''' result saves nothing.
''' </summary>
Public Class GetDa
  Inherits Dena.Snow

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    'Dena
    Dim inif = New IniFile(Application.StartupPath & "\cad.ini")
    MyBase.FormStyleName = inif.IniRead("global", "dena")
    Try
      Dena.Style.Load(System.Windows.Forms.Application.StartupPath & "\dena.cthm")
      ' Throwing here sends the empty, "Default" and "Windows 2K" names to the same catch branch
      ' as a failed theme load.
      If MyBase.FormStyleName = "" OrElse MyBase.FormStyleName = "Default" OrElse MyBase.FormStyleName = "Windows 2K" Then Throw New Exception
      MyBase.UseFormStyleManager = True
      MyBase.EnableNCPaint = True
    Catch ex As Exception
      MyBase.UseFormStyleManager = False
      If MyBase.FormStyleName = "Windows 2K" Then
        MyBase.EnableNCPaint = False
      Else
        MyBase.EnableNCPaint = True
      End If
    End Try
  End Sub

  Private Sub Starting(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    ' The folder is created first so that GetFiles below finds an empty folder on a first run.
    If Not IO.Directory.Exists(Application.StartupPath & "\dsyn") Then IO.Directory.CreateDirectory(Application.StartupPath & "\dsyn")
    Dim dirI = New IO.DirectoryInfo(Application.StartupPath & "\dsyn")
    For Each fi As IO.FileInfo In dirI.GetFiles("*.dsyn")
      ' Entries are bare file names, such as "vb" for vb.dsyn, and the saved lang value is
      ' compared against them.
      SynList.Items.Add(IO.Path.GetFileNameWithoutExtension(fi.FullName))
    Next
    Dim inif = New IniFile(Application.StartupPath & "\cad.ini")
    ' The list is enabled only when use is "yes" and a lang is stored, and any other combination
    ' shows the no-language state.
    If inif.IniRead("dasyn", "use") = "yes" Then
      If inif.IniRead("dasyn", "lang") <> "" Then
        NoSyntax.Checked = False
        SynList.Enabled = True
        SynList.SelectedItem = inif.IniRead("dasyn", "lang")
      Else
        NoSyntax.Checked = True
        SynList.Enabled = False
      End If
    Else
      NoSyntax.Checked = True
      SynList.Enabled = False
    End If
  End Sub

  Private Sub NoSyntaxChange(ByVal sender As Object, ByVal e As EventArgs) Handles NoSyntax.CheckedChanged
    If NoSyntax.Checked Then
      SynList.Enabled = False
    Else
      SynList.Enabled = True
    End If
  End Sub

  Private Sub SynClose(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' With OK, language mode on and nothing selected, the close is cancelled so the user can still
    ' pick an entry.
    If SynList.SelectedItem Is Nothing AndAlso Not NoSyntax.Checked AndAlso Me.DialogResult = Windows.Forms.DialogResult.OK Then
      System.Windows.Forms.MessageBox.Show("No programming language selected", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
      e.Cancel = True
    Else
      If Me.DialogResult = Windows.Forms.DialogResult.OK Then
        Dim inif = New IniFile(Application.StartupPath & "\cad.ini")
        If NoSyntax.Checked Then
          ' The old lang entry stays in the file, but Starting ignores it because use is not
          ' "yes".
          inif.IniWrite("dasyn", "use", "no")
        Else
          inif.IniWrite("dasyn", "use", "yes")
          inif.IniWrite("dasyn", "lang", SynList.SelectedItem.ToString)
        End If
      End If
    End If
  End Sub

End Class
