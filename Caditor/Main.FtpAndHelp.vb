Imports System.IO
Imports System.Net

Partial Public Class Main

#Region "FTP"
    ''' <summary>
    ''' The FTP dialog's box holds the path after "ftp://", e.g. "127.0.0.1:2121/pub/readme.txt".
    ''' The box's text is written there in enc.
    ''' </summary>
    Private Sub UploadC(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New FTP()
        If d.ShowDialog() = DialogResult.OK Then
            Try
                Dim req As FtpWebRequest = CType(WebRequest.Create("ftp://" + d.File), FtpWebRequest)
                req.Method = WebRequestMethods.Ftp.UploadFile
                req.Credentials = New NetworkCredential(d.User, d.Pass)
                Dim data As Byte() = enc.GetBytes(Box.Text)
                Using s As Stream = req.GetRequestStream()
                    s.Write(data, 0, data.Length)
                End Using
                req.GetResponse().Close()
            Catch ex As Exception
                [Error](ex.Message, 9)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the remote file in enc into a new tab; a failed download leaves no tab behind and
    ''' returns False, so the caller leaves the open tab as it was.
    ''' </summary>
    Private Function Download(ByVal file As String, ByVal user As String, ByVal pass As String) As Boolean
        Try
            Dim req As FtpWebRequest = CType(WebRequest.Create("ftp://" + file), FtpWebRequest)
            req.Method = WebRequestMethods.Ftp.DownloadFile
            req.Credentials = New NetworkCredential(user, pass)
            Dim content As String
            Using r As New StreamReader(req.GetResponse().GetResponseStream(), enc)
                content = r.ReadToEnd()
            End Using
            NewFile(Nothing, Nothing)
            Box.Text = content
            Return True
        Catch ex As Exception
            [Error](ex.Message, 10)
            Return False
        End Try
    End Function
#End Region

#Region "Help"
    Private Sub CheckUpd(ByVal sender As Object, ByVal e As EventArgs)
        st = False
        UpdateCheck()
    End Sub

    ''' <summary>
    ''' The site answers with the newest version's key in the form of vs, e.g. "110" for 1.1.0.
    ''' While st is set (the check at start, on its own thread) only news is shown; failures and
    ''' "up to date" are not.
    ''' </summary>
    Private Sub UpdateCheck()
        Try
            Dim req As HttpWebRequest = WebRequest.Create("http://www.cadhost.example/cad/version.txt")
            req.UserAgent = "Caditor"
            Dim newest As String
            Using r As New StreamReader(req.GetResponse().GetResponseStream())
                newest = r.ReadToEnd().Trim()
            End Using
            If CInt(newest) > CInt(vs) Then
                MessageBox.Show("A newer version of Caditor is available at http://www.editor-home.example. You have version " + vr + ".", "New Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Not st Then
                MessageBox.Show("Caditor " + vr + " is up to date.", "Up To Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            If Not st Then [Error](ex.Message, 5)
        End Try
        st = False
    End Sub

    ''' <summary>
    ''' Modeless, as Feed closes itself once the message is sent; a modal Feed would also close
    ''' on a message that is too short, as its Send button carries OK.
    ''' </summary>
    Private Sub Feedback(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As New Feed()
        f.Show(Me)
    End Sub

    Private Sub GoOnline(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Process.Start("http://www.editor-home.example/cad/help.html")
        Catch ex As Exception
            [Error](ex.Message, 11)
        End Try
    End Sub

    ''' <summary>The contents ship beside the exe as help\contents.txt and open in a tab.</summary>
    Private Sub ViewContents(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As String = Path.Combine(Path.Combine(app, "help"), "contents.txt")
        If File.Exists(f) Then
            OpenFile(f)
        Else
            [Error]("The help file " + f + " was not found.", 11)
        End If
    End Sub

    Private Sub ViewAbout(ByVal sender As Object, ByVal e As EventArgs)
        Dim a As New About()
        a.ShowDialog()
    End Sub
#End Region

End Class
