Module Start
    <STAThread()> _
    Public Function Main(ByVal args() As String) As Integer

        ' if there are no args then we just open as normal
        ' otherwise if someone has clicked on a filetype extension to open
        ' the extension is 'cad1'

        Application.EnableVisualStyles()
        ' Must run before any window is created in this process.
        Application.SetCompatibleTextRenderingDefault(False)


        If args.Length = 0 Then

            ' go to splash screen
            Dim inif As IniFile
            inif = New IniFile(Application.StartupPath + "\cad.ini")
            ' A missing or empty setting counts as yes, so the splash shows by default.
            If inif.IniRead("startup", "splash") = "yes" OrElse inif.IniRead("startup", "splash") = "" Then
                ' Run blocks until the splash closes, then the main window starts.
                Application.Run(New Splash)

            End If


            Application.Run(New Main)


        ElseIf args(0) = "f" Then

            Try
                ' let's add them as a user
                Dim d As PostForm = New PostForm("http://www.cadhost.example/cad/inst.php")
                d.UserAgent = "Caditor"
                d.Type = PostForm.PostTypeEnum.Post
                d.PostItems.Add("v", System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major.ToString + "." + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor.ToString + "." + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build.ToString)

                d.Post()

            Catch
                ' Any failure while posting exits with code 1.
                Return 1
            End Try


        Else

            ' run main opening the thing
            Dim mainForm As Main = New Main
            ' Any other first argument is taken as the file path to open.
            mainForm.Selected = args(0)

            Application.Run(mainForm)

        End If

        ' Return 0 to signal a successful execution.
        Return 0
    End Function
End Module
