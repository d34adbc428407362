''' <summary>
''' Starts the window on chosen INI values and answers the settings dialog by filling its build box
''' and clicking OK, so the dialog saves what it loaded. The loop checks that each key kept its
''' value and that the build lines are stored with a literal \n between them. The updater and usage
''' keys must be written as no. The window must then use the form style named under global/dena.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsSavesTheKeysItReadAndMainTakesTheChosenStyle()
        Dim m = OpenMain("global", "dena", "Dena", "startup", "state", "Maximized", "editor", "wwd", "yes", "editor", "rtl", "yes",
                         "misc", "dcomp", "no", "misc", "build", "make\nrun", "dasyn", "key", "3", "recent", "pause", "yes")
        Try
            ' Lines typed into Mono's text box are parted by LF alone.
            AnswerDialogs(New Action(Of Form)(Sub(f)
                                                  CType(GetPrivate(f, "cBox"), TextBox).Text = "make" & vbLf & "run"
                                                  CType(GetPrivate(f, "OKbutton"), Button).PerformClick()
                                              End Sub))
            CallPrivate(m, "ShowSettings", Nothing, Nothing)
            Dim ini As New Caditor.IniFile(Path.Combine(Application.StartupPath, "cad.ini"))
            For Each k As String In {"global|dena|Dena", "startup|state|Maximized", "startup|updater|no", "startup|usage|no", "editor|wwd|yes",
                                     "editor|rtl|yes", "misc|dcomp|no", "misc|build|make\nrun", "dasyn|key|3", "recent|pause|yes"}
                Dim p As String() = k.Split("|"c)
                Assert.Equal(p(2), ini.IniRead(p(0), p(1)))
            Next
            Assert.True(m.UseFormStyleManager)
            Assert.Equal("Dena", m.FormStyleName)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
