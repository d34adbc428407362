Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Sends PostItems to Url as an HTML form would (application/x-www-form-urlencoded, UTF-8) and
''' returns the server's answer. An unreachable server or an error status throws a WebException.
''' </summary>
Public Class PostForm
    Public Enum PostTypeEnum
        Post
    End Enum

    Public Url As String
    Public UserAgent As String
    Public Type As PostTypeEnum = PostTypeEnum.Post
    Public PostItems As New Dictionary(Of String, String)

    Public Sub New()
    End Sub

    Public Sub New(ByVal url As String)
        Me.Url = url
    End Sub

    Public Function Post() As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(String.Join("&", PostItems.Select(Function(p) WebUtility.UrlEncode(p.Key) + "=" + WebUtility.UrlEncode(p.Value))))
        Dim req As HttpWebRequest = WebRequest.Create(Url)
        req.Method = Type.ToString().ToUpper()
        req.UserAgent = UserAgent
        req.ContentType = "application/x-www-form-urlencoded"
        req.ContentLength = data.Length
        Using s As Stream = req.GetRequestStream()
            s.Write(data, 0, data.Length)
        End Using
        Using r As New StreamReader(req.GetResponse().GetResponseStream())
            Return r.ReadToEnd()
        End Using
    End Function
End Class
