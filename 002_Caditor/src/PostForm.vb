' SKELETON: issue 9.
Public Class PostForm
    Public Enum PostTypeEnum
        [Get]
        Post
    End Enum
    Public Url As String
    Public UserAgent As String
    Public Type As PostTypeEnum
    Public PostItems As New Dictionary(Of String, String)
    Public Sub New()
    End Sub
    Public Sub New(ByVal url As String)
        Me.Url = url
    End Sub
    Public Function Post() As String
        Return ""
    End Function
End Class
